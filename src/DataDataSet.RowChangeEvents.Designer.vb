'DataDataSet: the row-change delegates and event argument classes of its typed tables.
Partial Public Class DataDataSet

    Public Delegate Sub CurrencyListRowChangeEventHandler(ByVal sender As Object, ByVal e As CurrencyListRowChangeEvent)

    Public Class CurrencyListRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As CurrencyListRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As CurrencyListRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CurrencyListRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub CustomerListRowChangeEventHandler(ByVal sender As Object, ByVal e As CustomerListRowChangeEvent)

    Public Class CustomerListRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As CustomerListRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As CustomerListRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CustomerListRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub AdvanceRowChangeEventHandler(ByVal sender As Object, ByVal e As AdvanceRowChangeEvent)

    Public Class AdvanceRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As AdvanceRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As AdvanceRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AdvanceRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub SceduleMasterRowChangeEventHandler(ByVal sender As Object, ByVal e As SceduleMasterRowChangeEvent)

    Public Class SceduleMasterRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As SceduleMasterRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As SceduleMasterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SceduleMasterRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub ExchangeDetailRowChangeEventHandler(ByVal sender As Object, ByVal e As ExchangeDetailRowChangeEvent)

    Public Class ExchangeDetailRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ExchangeDetailRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ExchangeDetailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ExchangeDetailRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub VisitReportRowChangeEventHandler(ByVal sender As Object, ByVal e As VisitReportRowChangeEvent)

    Public Class VisitReportRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As VisitReportRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As VisitReportRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As VisitReportRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub BalanceSummaryRowChangeEventHandler(ByVal sender As Object, ByVal e As BalanceSummaryRowChangeEvent)

    Public Class BalanceSummaryRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As BalanceSummaryRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As BalanceSummaryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As BalanceSummaryRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub BalanceSummaryCreditRowChangeEventHandler(ByVal sender As Object, ByVal e As BalanceSummaryCreditRowChangeEvent)

    Public Class BalanceSummaryCreditRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As BalanceSummaryCreditRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As BalanceSummaryCreditRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As BalanceSummaryCreditRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub FlightDetailRowChangeEventHandler(ByVal sender As Object, ByVal e As FlightDetailRowChangeEvent)

    Public Class FlightDetailRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As FlightDetailRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As FlightDetailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As FlightDetailRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub HotelDetailRowChangeEventHandler(ByVal sender As Object, ByVal e As HotelDetailRowChangeEvent)

    Public Class HotelDetailRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As HotelDetailRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As HotelDetailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As HotelDetailRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub AppointmentDetailRowChangeEventHandler(ByVal sender As Object, ByVal e As AppointmentDetailRowChangeEvent)

    Public Class AppointmentDetailRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As AppointmentDetailRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As AppointmentDetailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AppointmentDetailRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub PaymentModeSummaryRowChangeEventHandler(ByVal sender As Object, ByVal e As PaymentModeSummaryRowChangeEvent)

    Public Class PaymentModeSummaryRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PaymentModeSummaryRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PaymentModeSummaryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PaymentModeSummaryRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub expqryRowChangeEventHandler(ByVal sender As Object, ByVal e As expqryRowChangeEvent)

    Public Class expqryRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As expqryRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As expqryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As expqryRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
