Option Strict Off
Option Explicit On

Partial Public Class DataDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SceduleMasterRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSch_NarrationNull() As Boolean
            Return Me.IsNull(Me.tableSceduleMaster.Sch_NarrationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSch_NarrationNull()
            Me(Me.tableSceduleMaster.Sch_NarrationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurr_NameNull() As Boolean
            Return Me.IsNull(Me.tableSceduleMaster.Curr_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurr_NameNull()
            Me(Me.tableSceduleMaster.Curr_NameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ExchangeDetailRow
        Inherits Global.System.Data.DataRow
        
        Private tableExchangeDetail As ExchangeDetailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableExchangeDetail = CType(Me.Table,ExchangeDetailDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ex_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableExchangeDetail.Ex_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ex_Date' in table 'ExchangeDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExchangeDetail.Ex_DateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ex_SAmt() As Double
            Get
                Try 
                    Return CType(Me(Me.tableExchangeDetail.Ex_SAmtColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ex_SAmt' in table 'ExchangeDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExchangeDetail.Ex_SAmtColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ex_DAmt() As Double
            Get
                Try 
                    Return CType(Me(Me.tableExchangeDetail.Ex_DAmtColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ex_DAmt' in table 'ExchangeDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExchangeDetail.Ex_DAmtColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ex_Remarks() As String
            Get
                Try 
                    Return CType(Me(Me.tableExchangeDetail.Ex_RemarksColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ex_Remarks' in table 'ExchangeDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExchangeDetail.Ex_RemarksColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCurrName() As String
            Get
                Try 
                    Return CType(Me(Me.tableExchangeDetail.SCurrNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SCurrName' in table 'ExchangeDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExchangeDetail.SCurrNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DCurrName() As String
            Get
                Try 
                    Return CType(Me(Me.tableExchangeDetail.DCurrNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DCurrName' in table 'ExchangeDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExchangeDetail.DCurrNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ex_Rate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableExchangeDetail.Ex_RateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ex_Rate' in table 'ExchangeDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableExchangeDetail.Ex_RateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEx_DateNull() As Boolean
            Return Me.IsNull(Me.tableExchangeDetail.Ex_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEx_DateNull()
            Me(Me.tableExchangeDetail.Ex_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEx_SAmtNull() As Boolean
            Return Me.IsNull(Me.tableExchangeDetail.Ex_SAmtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEx_SAmtNull()
            Me(Me.tableExchangeDetail.Ex_SAmtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEx_DAmtNull() As Boolean
            Return Me.IsNull(Me.tableExchangeDetail.Ex_DAmtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEx_DAmtNull()
            Me(Me.tableExchangeDetail.Ex_DAmtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEx_RemarksNull() As Boolean
            Return Me.IsNull(Me.tableExchangeDetail.Ex_RemarksColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEx_RemarksNull()
            Me(Me.tableExchangeDetail.Ex_RemarksColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSCurrNameNull() As Boolean
            Return Me.IsNull(Me.tableExchangeDetail.SCurrNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSCurrNameNull()
            Me(Me.tableExchangeDetail.SCurrNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDCurrNameNull() As Boolean
            Return Me.IsNull(Me.tableExchangeDetail.DCurrNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDCurrNameNull()
            Me(Me.tableExchangeDetail.DCurrNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEx_RateNull() As Boolean
            Return Me.IsNull(Me.tableExchangeDetail.Ex_RateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEx_RateNull()
            Me(Me.tableExchangeDetail.Ex_RateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class VisitReportRow
        Inherits Global.System.Data.DataRow
        
        Private tableVisitReport As VisitReportDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableVisitReport = CType(Me.Table,VisitReportDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_Id' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_SchId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_SchIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_SchId' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_SchIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_Date' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_CustPresent() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_CustPresentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_CustPresent' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_CustPresentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_Agent() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_AgentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_Agent' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_AgentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_AgentPresent() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_AgentPresentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_AgentPresent' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_AgentPresentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_Subject() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_SubjectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_Subject' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_SubjectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_Synopsis() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_SynopsisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_Synopsis' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_SynopsisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_Conclusion() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_ConclusionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_Conclusion' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_ConclusionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_Action() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_ActionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_Action' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_ActionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchV_Recommendation() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.SchV_RecommendationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchV_Recommendation' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.SchV_RecommendationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Location() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.LocationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Location' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.LocationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Company() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.CompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.CompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmpName() As String
            Get
                Try 
                    Return CType(Me(Me.tableVisitReport.EmpNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmpName' in table 'VisitReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVisitReport.EmpNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_IdNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_IdNull()
            Me(Me.tableVisitReport.SchV_IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_SchIdNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_SchIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_SchIdNull()
            Me(Me.tableVisitReport.SchV_SchIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_DateNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_DateNull()
            Me(Me.tableVisitReport.SchV_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_CustPresentNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_CustPresentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_CustPresentNull()
            Me(Me.tableVisitReport.SchV_CustPresentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_AgentNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_AgentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_AgentNull()
            Me(Me.tableVisitReport.SchV_AgentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_AgentPresentNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_AgentPresentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_AgentPresentNull()
            Me(Me.tableVisitReport.SchV_AgentPresentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_SubjectNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_SubjectColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_SubjectNull()
            Me(Me.tableVisitReport.SchV_SubjectColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_SynopsisNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_SynopsisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_SynopsisNull()
            Me(Me.tableVisitReport.SchV_SynopsisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_ConclusionNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_ConclusionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_ConclusionNull()
            Me(Me.tableVisitReport.SchV_ConclusionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_ActionNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_ActionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_ActionNull()
            Me(Me.tableVisitReport.SchV_ActionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchV_RecommendationNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.SchV_RecommendationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchV_RecommendationNull()
            Me(Me.tableVisitReport.SchV_RecommendationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLocationNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.LocationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLocationNull()
            Me(Me.tableVisitReport.LocationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompanyNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.CompanyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompanyNull()
            Me(Me.tableVisitReport.CompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmpNameNull() As Boolean
            Return Me.IsNull(Me.tableVisitReport.EmpNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmpNameNull()
            Me(Me.tableVisitReport.EmpNameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class BalanceSummaryRow
        Inherits Global.System.Data.DataRow
        
        Private tableBalanceSummary As BalanceSummaryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBalanceSummary = CType(Me.Table,BalanceSummaryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RP_SchId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSummary.RP_SchIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RP_SchId' in table 'BalanceSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSummary.RP_SchIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TransType() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSummary.TransTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TransType' in table 'BalanceSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSummary.TransTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Curr_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSummary.Curr_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Curr_Name' in table 'BalanceSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSummary.Curr_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RP_Amount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSummary.RP_AmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RP_Amount' in table 'BalanceSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSummary.RP_AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RecType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSummary.RecTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RecType' in table 'BalanceSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSummary.RecTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Payment_Mode() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSummary.Payment_ModeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Payment_Mode' in table 'BalanceSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSummary.Payment_ModeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRP_SchIdNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSummary.RP_SchIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRP_SchIdNull()
            Me(Me.tableBalanceSummary.RP_SchIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTransTypeNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSummary.TransTypeColumn)
        End Function
        
    End Class
    
End Class
