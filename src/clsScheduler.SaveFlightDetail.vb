Imports System.Data.SqlClient
Imports TripTotal.ModCommon
Imports Microsoft.Reporting.WinForms
Imports System.Web.Services.Protocols
Imports System.Resources
Imports System.DateTime
Imports System.Data.OleDb

Partial Public Class clsScheduler
    ''' <summary>
    ''' Writes every row of the flight grid to FlightDetail through the shared command, then removes
    ''' the ids queued in ArrDeletedRecord(3). A row with From text, or any row when blnSaveAs, is
    ''' updated when it has an id and otherwise inserted. A saved row whose From is blank is
    ''' deleted. With blnSaveAs no row is updated or deleted, so the loaded schedule's flights stay
    ''' as they are and only inserts under lngRecordId run. Returns True only when the loop and the
    ''' queued delete finish; any exception leaves the False set at the start.
    ''' </summary>
    Private Function SaveFlightdetail(ByVal Cmd As Object, Optional ByVal blnSaveAs As Boolean = False) As Boolean
        ' True once the current row has been inserted from the saved data table, so the grid-based
        ' insert further down is skipped for that row.
        Dim blnSuccess As Boolean = False
        Dim lngFlightId As Integer
        Dim strSQL As String
        Try
            SaveFlightdetail = False
            With mfrm.dgvFlight
                Dim i As Integer
                For i = 0 To .Rows.Count - 1
                    ' Trim of an empty cell gives "", so a row with no From selection counts as
                    ' blank and goes to the delete branch unless saving as a copy.
                    If Trim(.Item("dgvColFrom", i).Value) <> "" Or blnSaveAs Then
                        ' An id above 0 means the row already exists in FlightDetail. Val of an
                        ' empty cell is 0, so new rows fall through to the insert path.
                        If Val(.Item("dgvColId", i).Value) > 0 And Not blnSaveAs Then
                            ' Combo columns keep the chosen master id in the cell Tag. Val(Tag &
                            ' "") turns a missing tag into 0, so an unselected From, To or airline
                            ' is stored as 0.
                            strSQL = "Update FlightDetail set SchF_Fromid=" & Val(.Item("dgvColFrom", i).Tag & "")
                            strSQL = strSQL & ",SchF_Toid=" & Val(.Item("dgvColTo", i).Tag & "")
                            strSQL = strSQL & ",SchF_AirlineId=" & Val(.Item("dgvColAirLine", i).Tag & "")
                            strSQL = strSQL & ",SchF_PNRNo='" & FormatString(.Item("dgvColPNRNo", i).Value & "") & "'"
                            strSQL = strSQL & ",SchF_FlightNo='" & FormatString(.Item("dgvColFlightNo", i).Value & "") & "'"
                            ' Each fragment ends with a comma so that the optional date fragments
                            ' and the DOM fragment can follow without a separator of their own.
                            strSQL = strSQL & ",SchF_SeatNo='" & FormatString(.Item("dgvColSeatNo", i).Value & "") & "',"
                            ' Dates are written as text with the app culture's short date and
                            ' short time patterns, so seconds are dropped and the stored form
                            ' follows that culture. A cell that is not a date leaves the column
                            ' out, so the update keeps the old value instead of clearing it.
                            If IsDate(.Item("dgvColDepDate", i).value & "") Then strSQL = strSQL & "SchF_Departure='" & Format(.Item("dgvColDepDate", i).value, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString + " " + My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                            If IsDate(.Item("dgvColArrDate", i).value) Then strSQL = strSQL & "SchF_Arrival='" & Format(.Item("dgvColArrDate", i).value, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString + " " + My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                            strSQL = strSQL & "SchF_DOMId=" & Val(.Item("dgvColDOM", i).Tag & "")
                            strSQL = strSQL & ",SchF_POMId=" & Val(.Item("dgvColPUM", i).Tag & "")
                            ' ModifiedBy is always written as 1.
                            strSQL = strSQL & ",ModifiedBy=1,ModifiedDate='"
                            strSQL = strSQL & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString + " " + My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString)
                            strSQL = strSQL & "' Where SchF_Id =" & Val(.Item("dgvColId", i).value & "")
                            Cmd.CommandText = strSQL
                            Cmd.ExecuteNonQuery()
                            blnSuccess = True
                        Else
                            ' Reset per row so an id from an earlier row is never written back to
                            ' this one.
                            lngFlightId = 0
                            blnSuccess = False
                            ' The saved data table is matched to the grid by position: grid row i
                            ' uses data-table row i. It is read only while saving as a copy, and
                            ' only for rows whose RowStatus is 0. Other rows fall through to the
                            ' grid-based insert below.
                            If Not dSData.Tables("dgvFlight") Is Nothing Then
                                If dSData.Tables("dgvFlight").Rows.Count > i And blnSaveAs Then
                                    If dSData.Tables("dgvFlight").Rows(i)("RowStatus") = 0 Then
                                        ' A fresh SchF_Id is taken before each insert. lngRecordId
                                        ' is set by SaveTransaction to the new schedule id before
                                        ' the detail saves, so it ties the row to the copied
                                        ' schedule.
                                        lngFlightId = GetNewRecordId(Cmd, "FlightDetail", "SchF_Id")
                                        strSQL = "insert into FlightDetail (SchF_Id,SchF_Schid,SchF_FromId,SchF_ToId,SchF_AirlineId," & _
                                                    "SchF_PNRNo,SchF_FlightNo,SchF_SeatNo,"
                                        ' The column list and the values list both add a date
                                        ' column only when the same value is a date, so they stay
                                        ' the same length. With both dates there are 13 columns
                                        ' and 13 values; with neither date there are 11 of each.
                                        If IsDate(dSData.Tables("dgvFlight").Rows(i)("dgvColDepDate")) Then strSQL = strSQL & "SchF_Departure,"
                                        If IsDate(dSData.Tables("dgvFlight").Rows(i)("dgvColArrDate")) Then strSQL = strSQL & "SchF_Arrival,"
                                        strSQL = strSQL & "SchF_DOMId,SchF_POMId,ModifiedBy," & _
                                                    "ModifiedDate) values(" & _
                                                    lngFlightId & "," & lngRecordId & "," & _
                                                    Val(dSData.Tables("dgvFlight").Rows(i)("FromId") & "") & "," & Val(dSData.Tables("dgvFlight").Rows(i)("ToId") & "") & "," & _
                                                    Val(dSData.Tables("dgvFlight").Rows(i)("AirLineId") & "") & ",'" & FormatString(dSData.Tables("dgvFlight").Rows(i)("dgvColPNRNo") & "") & "','" & _
                                                    FormatString(dSData.Tables("dgvFlight").Rows(i)("dgvColFlightNo") & "") & "','" & FormatString(dSData.Tables("dgvFlight").Rows(i)("dgvColSeatNo") & "") & "',"
                                        If IsDate(dSData.Tables("dgvFlight").Rows(i)("dgvColDepDate")) Then strSQL = strSQL & "'" & Format(dSData.Tables("dgvFlight").Rows(i)("dgvColDepDate"), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString + " " + My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                                        If IsDate(dSData.Tables("dgvFlight").Rows(i)("dgvColArrDate")) Then strSQL = strSQL & "'" & Format(dSData.Tables("dgvFlight").Rows(i)("dgvColArrDate"), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString + " " + My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                                        ' Here the ids come from the data table's FromId, ToId,
                                        ' AirLineId, DOMID and PUMId columns rather than from cell
                                        ' tags.
                                        strSQL = strSQL & Val(dSData.Tables("dgvFlight").Rows(i)("DOMID") & "") & "," & _
                                                    Val(dSData.Tables("dgvFlight").Rows(i)("PUMId") & "") & _
                                                    ",1,'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString + " " + My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                                        Cmd.CommandText = strSQL
                                        Cmd.ExecuteNonQuery()
                                        blnSuccess = True
                                    End If
                                End If
                            End If
                            ' The grid-based insert is used for new rows outside save-as and for
                            ' save-as rows the data table did not cover. A blank From still skips
                            ' it, so an empty save-as row writes nothing.
                            If Not blnSuccess And Trim(.Item("dgvColFrom", i).Value) <> "" Then
                                lngFlightId = GetNewRecordId(Cmd, "FlightDetail", "SchF_Id")
                                strSQL = "insert into FlightDetail (SchF_Id,SchF_Schid,SchF_FromId,SchF_ToId,SchF_AirlineId," & _
                                            "SchF_PNRNo,SchF_FlightNo,SchF_SeatNo,"
                                If IsDate(.Item("dgvColDepDate", i).value) Then strSQL = strSQL & "SchF_Departure,"
                                If IsDate(.Item("dgvColArrDate", i).value) Then strSQL = strSQL & "SchF_Arrival,"
                                strSQL = strSQL & "SchF_DOMId,SchF_POMId,ModifiedBy," & _
                                            "ModifiedDate) values(" & _
                                            lngFlightId & "," & lngRecordId & "," & _
                                            Val(.Item("dgvColFrom", i).tag & "") & "," & Val(.Item("dgvColTo", i).tag & "") & "," & _
                                            Val(.Item("dgvColAirLine", i).tag & "") & ",'" & ModCommon.FormatString(.Item("dgvColPNRNo", i).value & "") & "','" & _
                                                        FormatString(.Item("dgvColFlightNo", i).value & "") & "','" & ModCommon.FormatString(.Item("dgvColSeatNo", i).value & "") & "',"
                                If IsDate(.Item("dgvColDepDate", i).value) Then strSQL = strSQL & "'" & Format(.Item("dgvColDepDate", i).value, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString + " " + My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                                If IsDate(.Item("dgvColArrDate", i).value) Then strSQL = strSQL & "'" & Format(.Item("dgvColArrDate", i).value, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString + " " + My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                                strSQL = strSQL & Val(.Item("dgvColDOM", i).tag & "") & "," & Val(.Item("dgvColPUM", i).tag & "") & ",1,'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString + " " + My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                                Cmd.CommandText = strSQL
                                Cmd.ExecuteNonQuery()
                            End If
                            ' Writing the new id back makes the next save of this form update the
                            ' row instead of inserting it again. Rows that already had an id keep
                            ' it, and a row that wrote nothing gets 0.
                            If Val(.Item("dgvColId", i).value & "") = 0 Then .Item("dgvColId", i).Value = lngFlightId
                        End If
                    Else
                        If Val(.Item("dgvColId", i).value & "") > 0 And Not blnSaveAs Then
                            ' Clearing the From of a saved row deletes it. The id cell is then
                            ' blanked so a later save does not try to delete it again.
                            strSQL = "delete from FlightDetail where SchF_Id=" & Val(.Item("dgvColId", i).value & "")
                            Cmd.CommandText = strSQL
                            Cmd.ExecuteNonQuery()
                            .Item("dgvColId", i).Value = ""
                        End If
                    End If
                Next

                ' ArrDeletedRecord(3) holds the ids of flight rows removed from the grid as a
                ' comma-separated list. A trailing comma is cut, so "5,9," becomes "delete from
                ' FlightDetail where SchF_Id in(5,9)". This is skipped when saving as a copy, so
                ' the original's flights remain.
                If ArrDeletedRecord(3) <> "" And Not blnSaveAs Then
                    strSQL = Trim(ArrDeletedRecord(3))
                    If Right(strSQL, 1) = "," Then strSQL = Left(strSQL, Len(strSQL) - 1)
                    strSQL = "delete from FlightDetail where SchF_Id in(" & strSQL & ")"
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()
                End If
            End With
            SaveFlightdetail = True
        Catch ex As Exception
            ' Under this file's default binary comparison, only upper-case "UNIQUE" matches. Both
            ' branches return False, so SaveTransaction stops before the hotel save.
            If InStr(1, ex.Message, "UNIQUE") > 0 Then
                ShowMessage("Flight detail already exists.", "Warning")
            Else
                ShowMessage(Err.Description, "Warning")
                SaveFlightdetail = False
            End If
        End Try
    End Function

End Class
