' Reports whether a master-data id (location, hotel, room type, airline, pick-up mode, expense
' category or payment mode) is still referenced by schedule or expense data. Each function runs
' the same three checks in order and returns True on the first hit. First it runs a database query
' through MasterDataAlreadyUsed. Next it filters the matching DataTable held in dSData. Last it
' scans the rows of the matching grid on mfrm that lie past that table's row count. The scan
' assumes the grid's first rows line up with the table's rows, so only rows beyond the table are
' checked by their cell Tag.
Imports System.Data.OleDb

Partial Public Class clsScheduler


#Region "Functions for Other Modules"
    ''' <summary>
    ''' A location can appear in three places: as either end of a flight, on an appointment, or on a
    ''' visit report. All three are checked.
    ''' </summary>
    Public Function LocationUsed(ByVal pLocationId As Integer) As Boolean
        ' This default is what the caller gets when nothing matches or when an exception is caught
        ' below.
        LocationUsed = False
        Try
            Dim vi As Integer
            Dim vData As Integer
            ' Or does not short-circuit in VB, so all three queries run even when the first one
            ' finds a row.
            If MasterDataAlreadyUsed("select 'x' from FlightDetail where SchF_FromId=" & pLocationId & " or SchF_ToId=" & pLocationId) _
                       Or MasterDataAlreadyUsed("select 'x' from AppointmentDetail where SchA_LocationId=" & pLocationId) _
                        Or MasterDataAlreadyUsed("select 'x' from VisitReport where SchV_LocationId=" & pLocationId) Then
                LocationUsed = True
                Exit Function
            End If

            'For Flights
            If dSData.Tables("dgvFlight") Is Nothing = False Then
                ' DataTable.Select returns an empty array when no row matches the filter, so
                ' Length > 0 means at least one flight uses the id at either end.
                If dSData.Tables("dgvFlight").Select("FromId=" & pLocationId & " or ToId=" & pLocationId).Length > 0 Then
                    Return True
                Else
                    ' The table's row count becomes the first grid index to scan. For example,
                    ' with 3 table rows and 5 grid rows, the loop checks grid rows 3 and 4 only.
                    vData = dSData.Tables("dgvFlight").Rows.Count
                End If
            End If
            ' vData is shared by all three sections. If a later table is absent from dSData, its
            ' loop starts from the count left by the previous section rather than from 0.
            For vi = vData To mfrm.dgvFlight.rows.count - 1
                ' The id is read from each cell's Tag, not from its displayed text. Appending ""
                ' turns a Nothing tag into "", and Val then reads it as 0.
                If Val(mfrm.dgvFlight.item("dgvColFrom", vi).tag & "") = pLocationId Or Val(mfrm.dgvFlight.item("dgvColTo", vi).tag & "") = pLocationId Then
                    Return True
                End If
            Next


            'For Appointments
            If dSData.Tables("dgvAppointment") Is Nothing = False Then
                ' Appointment rows keep a single location id, so one column is enough here.
                If dSData.Tables("dgvAppointment").Select("LocationId=" & pLocationId).Length > 0 Then
                    Return True
                Else
                    vData = dSData.Tables("dgvAppointment").Rows.Count
                End If
            End If
            ' This scan covers appointment grid rows that have no counterpart in the
            ' dgvAppointment table.
            For vi = vData To mfrm.dgvAppointment.rows.count - 1
                If Val(mfrm.dgvAppointment.item("dgvColLocation", vi).tag & "") = pLocationId Then
                    Return True
                End If
            Next

            'For Visit Reports
            If dSData.Tables("dgvVReport") Is Nothing = False Then
                If dSData.Tables("dgvVReport").Select("LocationId=" & pLocationId).Length > 0 Then
                    Return True
                Else
                    vData = dSData.Tables("dgvVReport").Rows.Count
                End If
            End If
            ' This is the last place to look. If nothing matched, the function falls through and
            ' returns the False set at the start.
            For vi = vData To mfrm.dgvVReport.rows.count - 1
                If Val(mfrm.dgvVReport.item("dgvColLocation", vi).tag & "") = pLocationId Then
                    Return True
                End If
            Next

        Catch ex As Exception
            ' Any failure in the query, a table filter or a grid lookup is shown to the user as a
            ' warning. The result then stays False, so the id is reported as unused.
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' Hotel ids are looked up in HotelDetail, then in the dgvHotel table, and then in the name
    ''' column of the hotel grid.
    ''' </summary>
    Public Function HotelNameUsed(ByVal pHotelId As Integer) As Boolean
        Dim vi As Integer
        Dim vData As Integer
        HotelNameUsed = False
        Try
            If MasterDataAlreadyUsed("select 'x' from HotelDetail where SchH_HotelId=" & pHotelId) Then
                HotelNameUsed = True
                Exit Function
            End If
            ' If the dgvHotel table is missing, vData stays 0, so the loop below scans every grid
            ' row.
            If dSData.Tables("dgvHotel") Is Nothing = False Then
                If dSData.Tables("dgvHotel").Select("HotelId=" & pHotelId).Length > 0 Then
                    Return True
                Else
                    vData = dSData.Tables("dgvHotel").Rows.Count
                End If
            End If
            For vi = vData To mfrm.dgvHotel.rows.count - 1
                ' The hotel grid keeps the hotel id in the Tag of the name cell.
                If Val(mfrm.dgvHotel.item("dgvColName", vi).tag & "") = pHotelId Then
                    Return True
                End If
            Next
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' Room types are looked up in the same hotel data as hotel names, but through the room type
    ''' column.
    ''' </summary>
    Public Function RoomTypeUsed(ByVal pRoomTypeId As Integer) As Boolean
        Dim vi As Integer
        Dim vData As Integer
        RoomTypeUsed = False
        Try
            If MasterDataAlreadyUsed("select 'x' from HotelDetail where SchH_RTypeId=" & pRoomTypeId) Then
                RoomTypeUsed = True
                Exit Function
            End If
            If dSData.Tables("dgvHotel") Is Nothing = False Then
                ' The filter column is named RommTypeId, so it must match the column name as
                ' spelled in the dgvHotel table.
                If dSData.Tables("dgvHotel").Select("RommTypeId=" & pRoomTypeId).Length > 0 Then
                    Return True
                Else
                    vData = dSData.Tables("dgvHotel").Rows.Count
                End If
            End If
            For vi = vData To mfrm.dgvHotel.rows.count - 1
                If Val(mfrm.dgvHotel.item("dgvColRoomType", vi).tag & "") = pRoomTypeId Then
                    Return True
                End If
            Next
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' An airline is looked up only in the flight data, in the database, the dgvFlight table and
    ''' the airline grid column.
    ''' </summary>
    Public Function AirLineUsed(ByVal pAirLineId As Integer) As Boolean
        Dim vi As Integer
        Dim vData As Integer
        AirLineUsed = False
        Try
            If MasterDataAlreadyUsed("select 'x' from FlightDetail where SchF_AirlineId=" & pAirLineId) Then
                AirLineUsed = True
                Exit Function
            End If
            If dSData.Tables("dgvFlight") Is Nothing = False Then
                If dSData.Tables("dgvFlight").Select("AirLineId=" & pAirLineId).Length > 0 Then
                    Return True
                Else
                    vData = dSData.Tables("dgvFlight").Rows.Count
                End If
            End If
            For vi = vData To mfrm.dgvFlight.rows.count - 1
                If Val(mfrm.dgvFlight.item("dgvColAirLine", vi).tag & "") = pAirLineId Then
                    Return True
                End If
            Next
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' One mode id can appear in either of two flight columns, so every check tests both of them.
    ''' </summary>
    Public Function ModeofPickUpUsed(ByVal pModeId As Integer) As Boolean
        Dim vi As Integer
        Dim vData As Integer
        ModeofPickUpUsed = False
        Try
            ' In the database the two columns are SchF_DOMId and SchF_POMId.
            If MasterDataAlreadyUsed("select 'x' from FlightDetail where SchF_DOMId=" & pModeId & " or SchF_POMId=" & pModeId) Then
                ModeofPickUpUsed = True
                Exit Function
            End If
            If dSData.Tables("dgvFlight") Is Nothing = False Then
                ' In the dataset the two columns are DOMId and PUMId, and in the grid they are
                ' dgvColDOM and dgvColPUM.
                If dSData.Tables("dgvFlight").Select("DOMId=" & pModeId & " or PUMId=" & pModeId).Length > 0 Then
                    Return True
                Else
                    vData = dSData.Tables("dgvFlight").Rows.Count
                End If
            End If
            For vi = vData To mfrm.dgvFlight.rows.count - 1
                If Val(mfrm.dgvFlight.item("dgvColDOM", vi).tag & "") = pModeId Or Val(mfrm.dgvFlight.item("dgvColPUM", vi).tag & "") = pModeId Then
                    Return True
                End If
            Next
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' An expense category is looked up in ExpenceDetail, the dgvExpense table and the grid's
    ''' category column.
    ''' </summary>
    Public Function CategoryUsed(ByVal pCategoryId As Integer) As Boolean
        Dim vi As Integer
        Dim vData As Integer
        CategoryUsed = False
        Try
            If MasterDataAlreadyUsed("select 'x' from ExpenceDetail where ExpD_CtgPrmId=" & pCategoryId) Then
                CategoryUsed = True
                Exit Function
            End If
            If dSData.Tables("dgvExpense") Is Nothing = False Then
                If dSData.Tables("dgvExpense").Select("CategoryId=" & pCategoryId).Length > 0 Then
                    Return True
                Else
                    vData = dSData.Tables("dgvExpense").Rows.Count
                End If
            End If
            ' Grid rows beyond the dgvExpense table's row count are matched on the Tag of their
            ' category cell.
            For vi = vData To mfrm.dgvExpense.rows.count - 1
                If Val(mfrm.dgvExpense.item("dgvColCategory", vi).tag & "") = pCategoryId Then
                    Return True
                End If
            Next
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' Payment modes share the expense data with categories but use the payment mode columns.
    ''' </summary>
    Public Function PaymentModeUsed(ByVal pModeId As Integer) As Boolean
        Dim vi As Integer
        Dim vData As Integer
        PaymentModeUsed = False
        Try
            If MasterDataAlreadyUsed("select 'x' from ExpenceDetail where ExpD_PMPrmId=" & pModeId) Then
                PaymentModeUsed = True
                Exit Function
            End If
            If dSData.Tables("dgvExpense") Is Nothing = False Then
                If dSData.Tables("dgvExpense").Select("PymtModeId=" & pModeId).Length > 0 Then
                    Return True
                Else
                    vData = dSData.Tables("dgvExpense").Rows.Count
                End If
            End If
            ' This last scan matches the Tag of the dgvColPymtMode cell on grid rows that are not
            ' in the table.
            For vi = vData To mfrm.dgvExpense.rows.count - 1
                If Val(mfrm.dgvExpense.item("dgvColPymtMode", vi).tag & "") = pModeId Then
                    Return True
                End If
            Next
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function
#End Region

End Class
