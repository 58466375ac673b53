' Keeps the state behind a schedule form that is handed in as a late-bound Object: lookup arrays,
' a data adapter and dataset, and a change flag that drives the form's save controls. LoadForm
' stores the form, then runs grid, combo, clear, button and record-navigation setup in a fixed
' order, and may load one schedule by id.
Imports System.Data.OleDb

Partial Public Class clsScheduler


    ''' <summary>
    ''' Must be set, as LoadForm does, before DataChange is assigned, because the setter reaches
    ''' into this form.
    ''' </summary>
    Public mfrm As Object

#Region "Variable Declaration"


    Private lngRecordId As Integer ' use when new button click
    Private lngLastSchId As Integer

    Private ArrCurrRate() As Double

    Private blnLoad As Boolean

    Private blnDataChange As Boolean
    Public Property DataChange() As Boolean
        Get
            Return blnDataChange
        End Get
        Set(ByVal NewValue As Boolean)
            ' The toolbar and menu save items are only written when their Enabled state differs
            ' from the new flag.
            blnDataChange = NewValue
            If mfrm.tsbSave.Enabled <> NewValue Then
                mfrm.tsbSave.Enabled = NewValue
            End If
            If mfrm.TsmSave.Enabled <> NewValue Then
                mfrm.TsmSave.Enabled = NewValue
            End If
        End Set
    End Property

    Default Public ReadOnly Property CurrencyRate(ByVal Index As Integer) As Double
        Get
            ' An index above the upper bound yields 0; with three rates (UBound 2), index 5
            ' returns 0.
            If Not Index > UBound(ArrCurrRate, 1) Then
                Return ArrCurrRate(Index)
            Else
                Return 0
            End If
        End Get
    End Property

    Public ArrEmpId() As Integer

    Public ArrPymtMode() As Integer
    Public ArrExpCtg() As Integer

    Public ArrTransMode() As Integer
    Public ArrLocation() As Integer
    Public ArrLocTo() As Integer
    Public ArrAirline() As Integer
    Public ArrPUM() As Integer
    Public ArrHotel() As Integer
    Public arrRoomType() As Integer
    Public ArrCurrency() As Integer

    Public ArrMeetingWith() As Integer
    Public Arrcompany() As Integer

    Public arrScheduleNo() As Integer

    Public Arriscoh() As String

    Public ArrBaseCurreny() As Integer

    Private ArrDeletedRecord() As String '************ This has to be Increase with array Elemet Change
    Public Arrcurname() As String
    Public Arrcurvalue() As String
    Dim DAAdapter As OleDbDataAdapter = Nothing
    Dim dSData As New DataSet

    'Create Increment Name
    Private ArrAdvanceTagColumn() As String
    Private ArrExchangeTagColumn() As String
    Private ArrExpenseTagColumn() As String
    Private ArrFlightTagColumn() As String
    Private ArrHotelTagColumn() As String
    Private ArrAppointmentTagColumn() As String
    Private ArrReportTagColumn() As String

#End Region



    Function LoadForm(ByRef pFrm As Object, Optional ByVal pSch_id As Integer = 0) As Boolean

        Try
            ' Stays True for the whole setup sequence and is reset only after it finishes.
            blnLoad = True

            mfrm = pFrm

            'Grid view Setup
            ArrangegridColumns()

            FillComboBox("")

            ClearControls()

            EnableButtons(mfrm, TransMode.Viewdata)
            mfrm.ButtonStatus("tsbNew") = True

            PreviousRecord()

            ' With the colon, both statements depend on the If, so the default id of 0 skips
            ' AssignControlls.
            If pSch_id > 0 Then lngRecordId = pSch_id : AssignControlls()

            blnLoad = False

            mfrm.dgvExpense.Enabled = True
            mfrm.Show()

        Catch ex As Exception
            ' No value is returned anywhere, so the function yields False.
            ShowMessage(Err.Description, "Warning")
        End Try


    End Function



End Class
