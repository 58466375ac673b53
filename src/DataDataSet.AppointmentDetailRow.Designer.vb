Option Strict Off
Option Explicit On

Partial Public Class DataDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class AppointmentDetailRow
        Inherits Global.System.Data.DataRow
        
        Private tableAppointmentDetail As AppointmentDetailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAppointmentDetail = CType(Me.Table,AppointmentDetailDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Location() As String
            Get
                Try 
                    Return CType(Me(Me.tableAppointmentDetail.LocationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Location' in table 'AppointmentDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAppointmentDetail.LocationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchA_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAppointmentDetail.SchA_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchA_Date' in table 'AppointmentDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAppointmentDetail.SchA_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MeetingWith() As String
            Get
                Try 
                    Return CType(Me(Me.tableAppointmentDetail.MeetingWithColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MeetingWith' in table 'AppointmentDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAppointmentDetail.MeetingWithColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchA_PTelNo1() As String
            Get
                Try 
                    Return CType(Me(Me.tableAppointmentDetail.SchA_PTelNo1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchA_PTelNo1' in table 'AppointmentDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAppointmentDetail.SchA_PTelNo1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchA_PTelNo2() As String
            Get
                Try 
                    Return CType(Me(Me.tableAppointmentDetail.SchA_PTelNo2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchA_PTelNo2' in table 'AppointmentDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAppointmentDetail.SchA_PTelNo2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CompanyName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAppointmentDetail.CompanyNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CompanyName' in table 'AppointmentDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAppointmentDetail.CompanyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchA_Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableAppointmentDetail.SchA_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchA_Comment' in table 'AppointmentDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAppointmentDetail.SchA_CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLocationNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentDetail.LocationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLocationNull()
            Me(Me.tableAppointmentDetail.LocationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchA_DateNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentDetail.SchA_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchA_DateNull()
            Me(Me.tableAppointmentDetail.SchA_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMeetingWithNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentDetail.MeetingWithColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMeetingWithNull()
            Me(Me.tableAppointmentDetail.MeetingWithColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchA_PTelNo1Null() As Boolean
            Return Me.IsNull(Me.tableAppointmentDetail.SchA_PTelNo1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchA_PTelNo1Null()
            Me(Me.tableAppointmentDetail.SchA_PTelNo1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchA_PTelNo2Null() As Boolean
            Return Me.IsNull(Me.tableAppointmentDetail.SchA_PTelNo2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchA_PTelNo2Null()
            Me(Me.tableAppointmentDetail.SchA_PTelNo2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompanyNameNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentDetail.CompanyNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompanyNameNull()
            Me(Me.tableAppointmentDetail.CompanyNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchA_CommentNull() As Boolean
            Return Me.IsNull(Me.tableAppointmentDetail.SchA_CommentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchA_CommentNull()
            Me(Me.tableAppointmentDetail.SchA_CommentColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PaymentModeSummaryRow
        Inherits Global.System.Data.DataRow
        
        Private tablePaymentModeSummary As PaymentModeSummaryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePaymentModeSummary = CType(Me.Table,PaymentModeSummaryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prm_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tablePaymentModeSummary.Prm_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prm_Name' in table 'PaymentModeSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePaymentModeSummary.Prm_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Amount() As Double
            Get
                Try 
                    Return CType(Me(Me.tablePaymentModeSummary.AmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Amount' in table 'PaymentModeSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePaymentModeSummary.AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Curr_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tablePaymentModeSummary.Curr_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Curr_Name' in table 'PaymentModeSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePaymentModeSummary.Curr_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrm_NameNull() As Boolean
            Return Me.IsNull(Me.tablePaymentModeSummary.Prm_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrm_NameNull()
            Me(Me.tablePaymentModeSummary.Prm_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAmountNull() As Boolean
            Return Me.IsNull(Me.tablePaymentModeSummary.AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAmountNull()
            Me(Me.tablePaymentModeSummary.AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurr_NameNull() As Boolean
            Return Me.IsNull(Me.tablePaymentModeSummary.Curr_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurr_NameNull()
            Me(Me.tablePaymentModeSummary.Curr_NameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class expqryRow
        Inherits Global.System.Data.DataRow
        
        Private tableexpqry As expqryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableexpqry = CType(Me.Table,expqryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExpD_ExpDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.ExpD_ExpDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpD_ExpDate' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.ExpD_ExpDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExpD_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.ExpD_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpD_Description' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.ExpD_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExpD_Remarks() As String
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.ExpD_RemarksColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpD_Remarks' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.ExpD_RemarksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TransCurrName() As String
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.TransCurrNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TransCurrName' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.TransCurrNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CtgTotal() As Double
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.CtgTotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CtgTotal' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.CtgTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExpD_CurrRate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.ExpD_CurrRateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpD_CurrRate' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.ExpD_CurrRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ctg1Amount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.Ctg1AmountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ctg1Amount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.Ctg1AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ctg2Amount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.Ctg2AmountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ctg2Amount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.Ctg2AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ctg3Amount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.Ctg3AmountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ctg3Amount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.Ctg3AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ctg4Amount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.Ctg4AmountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ctg4Amount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.Ctg4AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ctg5Amount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.Ctg5AmountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ctg5Amount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.Ctg5AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ctg6Amount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.Ctg6AmountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ctg6Amount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.Ctg6AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ctg7Amount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.Ctg7AmountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ctg7Amount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.Ctg7AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ctg8Amount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.Ctg8AmountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ctg8Amount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.Ctg8AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ctg9Amount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.Ctg9AmountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ctg9Amount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.Ctg9AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ctg10Amount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.Ctg10AmountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ctg10Amount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.Ctg10AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableexpqry.TotalAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalAmount' in table 'expqry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableexpqry.TotalAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpD_ExpDateNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.ExpD_ExpDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpD_ExpDateNull()
            Me(Me.tableexpqry.ExpD_ExpDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpD_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.ExpD_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpD_DescriptionNull()
            Me(Me.tableexpqry.ExpD_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpD_RemarksNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.ExpD_RemarksColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpD_RemarksNull()
            Me(Me.tableexpqry.ExpD_RemarksColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTransCurrNameNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.TransCurrNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTransCurrNameNull()
            Me(Me.tableexpqry.TransCurrNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCtgTotalNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.CtgTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCtgTotalNull()
            Me(Me.tableexpqry.CtgTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpD_CurrRateNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.ExpD_CurrRateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpD_CurrRateNull()
            Me(Me.tableexpqry.ExpD_CurrRateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCtg1AmountNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.Ctg1AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCtg1AmountNull()
            Me(Me.tableexpqry.Ctg1AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCtg2AmountNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.Ctg2AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCtg2AmountNull()
            Me(Me.tableexpqry.Ctg2AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCtg3AmountNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.Ctg3AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCtg3AmountNull()
            Me(Me.tableexpqry.Ctg3AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCtg4AmountNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.Ctg4AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCtg4AmountNull()
            Me(Me.tableexpqry.Ctg4AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCtg5AmountNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.Ctg5AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCtg5AmountNull()
            Me(Me.tableexpqry.Ctg5AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCtg6AmountNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.Ctg6AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCtg6AmountNull()
            Me(Me.tableexpqry.Ctg6AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCtg7AmountNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.Ctg7AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCtg7AmountNull()
            Me(Me.tableexpqry.Ctg7AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCtg8AmountNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.Ctg8AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCtg8AmountNull()
            Me(Me.tableexpqry.Ctg8AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCtg9AmountNull() As Boolean
            Return Me.IsNull(Me.tableexpqry.Ctg9AmountColumn)
        End Function
        
    End Class
    
End Class
