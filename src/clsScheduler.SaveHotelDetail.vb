Option Strict Off
Option Explicit On

Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb
Partial Public Class clsScheduler
#Region "Hotel Details"
   ''' <summary>
   ''' Writes every row of the hotel grid to HotelDetail through the command passed in, which is
   ''' late-bound under Option Strict Off, then deletes the ids queued in ArrDeletedRecord(4). A row
   ''' with a hotel name, or any row when blnSaveAs, is updated when it has an id and the save is
   ''' not a copy; otherwise it is inserted. A blank row with an id is deleted outside save-as.
   ''' Returns True only after the loop and the queued delete finish; any exception keeps the False
   ''' set first.
   ''' </summary>
   Private Function SaveHotelDetail(ByVal Cmd As Object, Optional ByVal blnSaveAs As Boolean = False) As Boolean
      SaveHotelDetail = False
      Dim lngmaxId As Integer
      ' This flag marks that the current row has already been written, either updated or inserted
      ' from the saved data table. It decides whether the grid-based insert below still runs and
      ' whether the new id is written back.
      Dim blnRollBack As Boolean = False
      Dim strsql As String
      Try
         With mfrm.dgvHotel
            ' Taken once before the loop; the loop body adds and removes no rows.
            Dim intMaxCnt As Integer = .Rows.count - 1
            For LVCount As Integer = 0 To intMaxCnt
               If Trim(.Item("dgvColName", LVCount).Value & "") <> "" Or blnSaveAs = True Then
                  ' Val of an empty id cell is 0, so only rows already stored reach the update.
                  ' Save-as always goes to the insert path, so the loaded schedule's hotels are
                  ' left untouched.
                  If Val(.Item("dgvColId", LVCount).Value & "") > 0 And blnSaveAs = False Then
                     ' Hotel and room type come from the cell Tag, which holds the chosen id, and
                     ' a missing tag becomes 0. Rate and confirmation are passed through
                     ' FormatString and written as quoted text.
                     strsql = "Update HotelDetail set " & _
                           "SchH_HotelId=" & Val(.Item("dgvColName", LVCount).Tag & "") & "," & _
                           "SchH_Address='" & FormatString(.Item("dgvColAdd", LVCount).Value & "") & "'," & _
                           "SchH_TelNo='" & FormatString(.Item("dgvColTelNo", LVCount).Value & "") & "'," & _
                           "SchH_CommId='" & FormatString(.Item("dgvColConfId", LVCount).Value & "") & "'," & _
                           "SchH_RTypeId=" & Val(.Item("dgvColRoomType", LVCount).Tag & "") & "," & _
                           "SchH_Rate='" & FormatString(.Item("dgvColRate", LVCount).Value & "") & "',"
                     ' A check-in that is not a date is left out, so the update keeps the stored
                     ' value. Each fragment ends with a comma so the ModifiedBy fragment can
                     ' follow.
                     If IsDate(.Item("dgvColCheckIn", LVCount).Value & "") Then
                        ' Written with the app culture's short date and short time patterns, so
                        ' seconds are dropped and the text depends on that culture.
                        strsql &= "SchH_CheckIn='" & Format(.Item("dgvColCheckIn", LVCount).Value, _
                        My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                        My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                     End If
                     If IsDate(.Item("dgvColCheckOut", LVCount).Value & "") Then
                        strsql &= "SchH_CheckOut='" & Format(.Item("dgvColCheckOut", LVCount).Value, _
                        My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                        My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                     End If
                     strsql &= "ModifiedBy=1," & _
                           "ModifiedDate='" & Format(Now, _
                           My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                           My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "'" & _
                           " Where SchH_Id =" & Val(.Item("dgvColId", LVCount).Value & "")
                     Cmd.CommandText = strsql
                     Cmd.ExecuteNonQuery()
                     blnRollBack = True
                  Else
                     ' The new id is taken for every row that reaches this branch, before it is
                     ' known whether an insert will run. It is used only if one does.
                     lngmaxId = GetNewRecordId(Cmd, "HotelDetail", "SchH_Id")
                     blnRollBack = False
                     If Not (dSData.Tables("dgvHotel") Is Nothing) Then
                        ' Grid row LVCount is paired with data-table row LVCount by position. Only
                        ' during save-as, and only when that row's RowStatus is 0, is the insert
                        ' built from the table's HotelId, RommTypeId and text columns instead of
                        ' the grid cells.
                        If dSData.Tables("dgvHotel").Rows.Count > LVCount And blnSaveAs = True Then
                           If dSData.Tables("dgvHotel").Rows(LVCount).Item("RowStatus") = 0 Then
                              ' The column and value lists add CheckIn and CheckOut under the same
                              ' IsDate tests, so their counts match. With both dates the insert
                              ' has 12 columns and 12 values; with neither it has 10.
                              strsql = "insert into HotelDetail (SchH_Id,SchH_Schid,SchH_HotelId," & _
                                 "SchH_Address,SchH_TelNo,SchH_CommId,SchH_RTypeId,SchH_Rate,"
                              If IsDate(dSData.Tables("dgvHotel").Rows(LVCount).Item("dgvColCheckIn") & "") Then strsql &= "SchH_CheckIn,"
                              If IsDate(dSData.Tables("dgvHotel").Rows(LVCount).Item("dgvColcheckOut") & "") Then strsql &= "SchH_CheckOut,"
                              ' lngRecordId is the schedule the rows belong to. During save-as,
                              ' SaveTransaction has already set it to the new copy's id.
                              strsql &= "ModifiedBy,ModifiedDate) values(" & _
                                       lngmaxId & "," & _
                                       lngRecordId & "," & _
                                       Val(dSData.Tables("dgvHotel").Rows(LVCount).Item("HotelId") & "") & ",'" & _
                                       FormatString(dSData.Tables("dgvHotel").Rows(LVCount).Item("dgvColAdd") & "") & "','" & _
                                       FormatString(dSData.Tables("dgvHotel").Rows(LVCount).Item("dgvColTelNo") & "") & "','" & _
                                       FormatString(dSData.Tables("dgvHotel").Rows(LVCount).Item("dgvColConfId") & "") & "'," & _
                                       Val(dSData.Tables("dgvHotel").Rows(LVCount).Item("RommTypeId") & "") & ",'" & _
                                       FormatString(dSData.Tables("dgvHotel").Rows(LVCount).Item("dgvColRate") & "") & "',"
                              If IsDate(dSData.Tables("dgvHotel").Rows(LVCount).Item("dgvColCheckIn") & "") Then
                                 strsql &= "'" & Format(dSData.Tables("dgvHotel").Rows(LVCount).Item("dgvColCheckIn"), _
                                          My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                          My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                              End If
                              If IsDate(dSData.Tables("dgvHotel").Rows(LVCount).Item("dgvColCheckOut") & "") Then
                                 strsql &= "'" & Format(dSData.Tables("dgvHotel").Rows(LVCount).Item("dgvColCheckOut"), _
                                          My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                          My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                              End If

                              ' ModifiedBy is always 1, and the timestamp uses the same culture
                              ' pattern as the dates.
                              strsql &= "1,'" & Format(Now, _
                                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                          My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                              Cmd.CommandText = strsql

                              Cmd.ExecuteNonQuery()
                              blnRollBack = True
                           End If
                        End If
                     End If

                     ' This grid-based insert covers rows the data table did not write. A blank
                     ' hotel name skips it, so an empty save-as row inserts nothing.
                     If blnRollBack = False And Trim(.item("dgvColName", LVCount).Value) <> "" Then
                        strsql = "insert into HotelDetail (SchH_Id,SchH_Schid,SchH_HotelId," & _
                           "SchH_Address,SchH_TelNo,SchH_CommId,SchH_RTypeId,SchH_Rate,"
                        If IsDate(.item("dgvColCheckIn", LVCount).value & "") Then strsql &= "SchH_CheckIn,"
                        If IsDate(.item("dgvColCheckOut", LVCount).value & "") Then strsql &= "SchH_CheckOut,"
                        strsql &= "ModifiedBy,ModifiedDate) values(" & _
                                 lngmaxId & "," & _
                                 lngRecordId & "," & _
                                 Val(.item("dgvColName", LVCount).tag & "") & ",'" & _
                                 FormatString(.item("dgvColAdd", LVCount).value & "") & "','" & _
                                 FormatString(.item("dgvColTelNo", LVCount).value & "") & "','" & _
                                 FormatString(.item("dgvColConfId", LVCount).value & "") & "'," & _
                                 Val(.item("dgvColRoomType", LVCount).tag & "") & ",'" & _
                                 FormatString(.Item("dgvColRate", LVCount).Value & "") & "',"
                        If IsDate(.item("dgvColCheckIn", LVCount).value & "") Then
                           strsql &= "'" & Format(.item("dgvColCheckIn", LVCount).value, _
                                    My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                    My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                        End If
                        If IsDate(.item("dgvColCheckOut", LVCount).value & "") Then
                           strsql &= "'" & Format(.item("dgvColCheckOut", LVCount).value, _
                                    My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                    My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                        End If

                        strsql &= "1,'" & Format(Now, _
                                 My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                    My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                        Cmd.CommandText = strsql

                        Cmd.ExecuteNonQuery()
                     End If
                     ' The id goes back into the grid only for rows that had none and were either
                     ' written or have a name, so the next save updates them. A blank row that
                     ' wrote nothing keeps 0.
                     If Val(.Item("dgvColId", LVCount).Value & "") = 0 And (blnRollBack Or Trim(.Item("dgvColName", LVCount).Value & "") <> "") Then _
                          .Item("dgvColId", LVCount).Value = lngmaxId
                  End If
               Else
                  If Val(.Item("dgvColId", LVCount).Value & "") > 0 And blnSaveAs = False Then
                     ' A saved row whose name was cleared is deleted, outside save-as only.
                     strsql = "delete from HotelDetail where SchH_Id=" & Val(.Item("dgvColId", LVCount).Value & "")

                     Cmd.CommandText = strsql
                     Cmd.ExecuteNonQuery()
                  End If
               End If
            Next

            ' ArrDeletedRecord(4) collects the ids of hotel rows removed from the grid as a
            ' comma-separated list. A trailing comma is cut, so "3,7," becomes "delete from
            ' HotelDetail where SchH_Id in(3,7)". This does not run during save-as.
            If ArrDeletedRecord(4) <> "" And blnSaveAs = False Then
               strsql = Trim(ArrDeletedRecord(4))
               If Right(strsql, 1) = "," Then strsql = Left(strsql, Len(strsql) - 1)
               strsql = "delete from HotelDetail where SchH_Id in(" & strsql & ")"
               Cmd.CommandText = strsql
               Cmd.ExecuteNonQuery()
            End If
         End With
         SaveHotelDetail = True
      Catch ex As Exception
         ' The file uses binary comparison, so only upper-case "UNIQUE" in the message gives the
         ' duplicate warning. Either way the function returns False and SaveTransaction stops
         ' before the visit report save.
         If InStr(1, ex.Message, "UNIQUE") > 0 Then
            ShowMessage("Record already exists.", "Warning")
         Else
            ShowMessage(Err.Description, "Warning")
            SaveHotelDetail = False
         End If
      End Try
   End Function
#End Region

End Class
