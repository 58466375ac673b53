Option Strict Off
Option Explicit On

Partial Public Class DataDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class BalanceSummaryRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTransTypeNull()
            Me(Me.tableBalanceSummary.TransTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurr_NameNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSummary.Curr_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurr_NameNull()
            Me(Me.tableBalanceSummary.Curr_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRP_AmountNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSummary.RP_AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRP_AmountNull()
            Me(Me.tableBalanceSummary.RP_AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRecTypeNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSummary.RecTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRecTypeNull()
            Me(Me.tableBalanceSummary.RecTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPayment_ModeNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSummary.Payment_ModeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPayment_ModeNull()
            Me(Me.tableBalanceSummary.Payment_ModeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class BalanceSummaryCreditRow
        Inherits Global.System.Data.DataRow
        
        Private tableBalanceSummaryCredit As BalanceSummaryCreditDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBalanceSummaryCredit = CType(Me.Table,BalanceSummaryCreditDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRP_SchId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSummaryCredit.CRP_SchIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRP_SchId' in table 'BalanceSummaryCredit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSummaryCredit.CRP_SchIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CTransType() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSummaryCredit.CTransTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CTransType' in table 'BalanceSummaryCredit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSummaryCredit.CTransTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CCurr_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSummaryCredit.CCurr_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CCurr_Name' in table 'BalanceSummaryCredit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSummaryCredit.CCurr_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRP_Amount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableBalanceSummaryCredit.CRP_AmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRP_Amount' in table 'BalanceSummaryCredit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBalanceSummaryCredit.CRP_AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRP_SchIdNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSummaryCredit.CRP_SchIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRP_SchIdNull()
            Me(Me.tableBalanceSummaryCredit.CRP_SchIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCTransTypeNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSummaryCredit.CTransTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCTransTypeNull()
            Me(Me.tableBalanceSummaryCredit.CTransTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCCurr_NameNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSummaryCredit.CCurr_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCCurr_NameNull()
            Me(Me.tableBalanceSummaryCredit.CCurr_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRP_AmountNull() As Boolean
            Return Me.IsNull(Me.tableBalanceSummaryCredit.CRP_AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRP_AmountNull()
            Me(Me.tableBalanceSummaryCredit.CRP_AmountColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class FlightDetailRow
        Inherits Global.System.Data.DataRow
        
        Private tableFlightDetail As FlightDetailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFlightDetail = CType(Me.Table,FlightDetailDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchF_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.SchF_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchF_Id' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.SchF_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Origin() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.OriginColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Origin' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.OriginColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Destination() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.DestinationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Destination' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.DestinationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AirLine() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.AirLineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AirLine' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.AirLineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchF_PNRNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.SchF_PNRNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchF_PNRNo' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.SchF_PNRNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchF_FlightNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.SchF_FlightNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchF_FlightNo' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.SchF_FlightNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchF_SeatNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.SchF_SeatNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchF_SeatNo' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.SchF_SeatNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchF_Arrival() As Date
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.SchF_ArrivalColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchF_Arrival' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.SchF_ArrivalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchF_Departure() As Date
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.SchF_DepartureColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchF_Departure' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.SchF_DepartureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.DOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DOM' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.DOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property POM() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlightDetail.POMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'POM' in table 'FlightDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlightDetail.POMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchF_IdNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.SchF_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchF_IdNull()
            Me(Me.tableFlightDetail.SchF_IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOriginNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.OriginColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOriginNull()
            Me(Me.tableFlightDetail.OriginColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDestinationNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.DestinationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDestinationNull()
            Me(Me.tableFlightDetail.DestinationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAirLineNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.AirLineColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAirLineNull()
            Me(Me.tableFlightDetail.AirLineColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchF_PNRNoNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.SchF_PNRNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchF_PNRNoNull()
            Me(Me.tableFlightDetail.SchF_PNRNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchF_FlightNoNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.SchF_FlightNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchF_FlightNoNull()
            Me(Me.tableFlightDetail.SchF_FlightNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchF_SeatNoNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.SchF_SeatNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchF_SeatNoNull()
            Me(Me.tableFlightDetail.SchF_SeatNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchF_ArrivalNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.SchF_ArrivalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchF_ArrivalNull()
            Me(Me.tableFlightDetail.SchF_ArrivalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchF_DepartureNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.SchF_DepartureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchF_DepartureNull()
            Me(Me.tableFlightDetail.SchF_DepartureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDOMNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.DOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDOMNull()
            Me(Me.tableFlightDetail.DOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPOMNull() As Boolean
            Return Me.IsNull(Me.tableFlightDetail.POMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPOMNull()
            Me(Me.tableFlightDetail.POMColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class HotelDetailRow
        Inherits Global.System.Data.DataRow
        
        Private tableHotelDetail As HotelDetailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableHotelDetail = CType(Me.Table,HotelDetailDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchH_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableHotelDetail.SchH_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchH_Id' in table 'HotelDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableHotelDetail.SchH_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HotelName() As String
            Get
                Try 
                    Return CType(Me(Me.tableHotelDetail.HotelNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HotelName' in table 'HotelDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableHotelDetail.HotelNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchH_Address() As String
            Get
                Try 
                    Return CType(Me(Me.tableHotelDetail.SchH_AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchH_Address' in table 'HotelDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableHotelDetail.SchH_AddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchH_TelNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableHotelDetail.SchH_TelNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchH_TelNo' in table 'HotelDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableHotelDetail.SchH_TelNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchH_CommId() As String
            Get
                Try 
                    Return CType(Me(Me.tableHotelDetail.SchH_CommIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchH_CommId' in table 'HotelDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableHotelDetail.SchH_CommIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchH_CheckIn() As Date
            Get
                Try 
                    Return CType(Me(Me.tableHotelDetail.SchH_CheckInColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchH_CheckIn' in table 'HotelDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableHotelDetail.SchH_CheckInColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchH_CheckOut() As Date
            Get
                Try 
                    Return CType(Me(Me.tableHotelDetail.SchH_CheckOutColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchH_CheckOut' in table 'HotelDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableHotelDetail.SchH_CheckOutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SchH_Rate() As String
            Get
                Try 
                    Return CType(Me(Me.tableHotelDetail.SchH_RateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SchH_Rate' in table 'HotelDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableHotelDetail.SchH_RateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RoomType() As String
            Get
                Try 
                    Return CType(Me(Me.tableHotelDetail.RoomTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RoomType' in table 'HotelDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableHotelDetail.RoomTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchH_IdNull() As Boolean
            Return Me.IsNull(Me.tableHotelDetail.SchH_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchH_IdNull()
            Me(Me.tableHotelDetail.SchH_IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHotelNameNull() As Boolean
            Return Me.IsNull(Me.tableHotelDetail.HotelNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHotelNameNull()
            Me(Me.tableHotelDetail.HotelNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchH_AddressNull() As Boolean
            Return Me.IsNull(Me.tableHotelDetail.SchH_AddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchH_AddressNull()
            Me(Me.tableHotelDetail.SchH_AddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchH_TelNoNull() As Boolean
            Return Me.IsNull(Me.tableHotelDetail.SchH_TelNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchH_TelNoNull()
            Me(Me.tableHotelDetail.SchH_TelNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchH_CommIdNull() As Boolean
            Return Me.IsNull(Me.tableHotelDetail.SchH_CommIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchH_CommIdNull()
            Me(Me.tableHotelDetail.SchH_CommIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchH_CheckInNull() As Boolean
            Return Me.IsNull(Me.tableHotelDetail.SchH_CheckInColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchH_CheckInNull()
            Me(Me.tableHotelDetail.SchH_CheckInColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchH_CheckOutNull() As Boolean
            Return Me.IsNull(Me.tableHotelDetail.SchH_CheckOutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchH_CheckOutNull()
            Me(Me.tableHotelDetail.SchH_CheckOutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSchH_RateNull() As Boolean
            Return Me.IsNull(Me.tableHotelDetail.SchH_RateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSchH_RateNull()
            Me(Me.tableHotelDetail.SchH_RateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRoomTypeNull() As Boolean
            Return Me.IsNull(Me.tableHotelDetail.RoomTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRoomTypeNull()
            Me(Me.tableHotelDetail.RoomTypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
