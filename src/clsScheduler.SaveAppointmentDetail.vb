' Saves the appointment grid on the scheduler form to the AppointmentDetail table, one SQL
' statement per row. Each grid row is updated, inserted or deleted depending on its stored id, its
' location text and whether a save-as is in progress. Foreign keys come from cell Tags, text comes
' from cell values, and the visit link comes from the dgvVReport grid or its dataset table. Rows
' listed in ArrDeletedRecord(5) are deleted after the loop, and any exception turns into a warning
' message and a False result.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Printing


Partial Public Class clsScheduler

    ''' <summary>
    ''' Cmd must already be an open command whose connection reaches AppointmentDetail, and
    ''' lngRecordId must hold the parent schedule id that fills SchA_Schid. The result is True only
    ''' when every statement runs without throwing. Statements already executed stay in place if a
    ''' later one fails.
    ''' </summary>
    Private Function SaveAppointmentDetail(ByVal Cmd As Object, ByVal Optional blnSaveAs As Boolean = False) As Boolean
        Dim blnRowSave As Boolean = False
        Dim intRowCount, intRowCt As Integer
        Dim ind As Integer
        Dim Result As Boolean = False
        Dim sqlstr As String
        Try
            With mfrm.dgvAppointment
                For intRowCt = 0 To .Rows.count - 1
                    ' A row takes part if its location is filled in, or in any case during a
                    ' save-as. Otherwise it goes to the delete branch.
                    If Trim(.item("dgvColLocation", intRowCt).value & "") <> "" Or blnSaveAs Then
                        ' A positive id outside save-as means the row already exists, so it is
                        ' updated. In every other case a new record is inserted, including
                        ' existing rows during a save-as.
                        If Val(.item("dgvColId", intRowCt).value & "") > 0 And blnSaveAs = False Then
                            sqlstr = "Update AppointmentDetail set "
                            ' The date column is left out of the SQL when the cell is not a date,
                            ' so an update keeps the stored date. The value is written as the
                            ' application culture's short date plus short time pattern.
                            If IsDate(.item("dgvColDate", intRowCt).value) Then
                                sqlstr &= "SchA_Date='" & Format(.item("dgvColDate", intRowCt).value, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                            End If
                            sqlstr &= "SchA_LocationId=" & Val(.item("dgvColLocation", intRowCt).Tag & "") & ",SchA_MWithId=" & Val(.item("dgvColMeetingWith", intRowCt).Tag & "") & _
                                        ",SchA_PTelNo1='" & FormatString(.item("dgvColTelNo", intRowCt).value & "") & "',SchA_PTelNo2='" & FormatString(.item("dgvColMobileNo", intRowCt).value & "") & _
                                        "',SChA_CompNameId=" & Val(.item("dgvColCompany", intRowCt).tag & "") & ",SchA_Comment='" & FormatString(.item("dgvColSubject", intRowCt).value & "") & "',"
                            ' The button cell's Tag is a row index into dgvVReport. The visit id
                            ' is read from that grid cell, or from the same row of the dgvVReport
                            ' dataset table when the cell is empty. If neither source has it,
                            ' SchA_SchVid is left unchanged.
                            If .item("dgvColButton", intRowCt).Tag IsNot Nothing Then
                                ind = Val(.item("dgvColButton", intRowCt).Tag)
                                If mfrm.dgvVReport.Item("dgvColId", ind).value Is Nothing Then
                                    If dSData.Tables("dgvVReport").Rows.Count > ind Then
                                        sqlstr &= "SchA_SchVid=" & Val(dSData.Tables("dgvVReport").Rows(ind)("dgvColId") & "") & ","
                                    End If
                                Else
                                    sqlstr &= "SchA_SchVid=" & Val(mfrm.dgvVReport.Item("dgvColId", ind).value & "") & ","
                                End If
                            End If
                            ' ModifiedBy is always written as 1, and ModifiedDate is set to the
                            ' current time in the same culture format.
                            sqlstr &= "ModifiedBy=" & 1 & ",ModifiedDate='" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & _
                                        "' Where SchA_Id =" & Val(.item("dgvColId", intRowCt).value & "")
                            Cmd.CommandText = sqlstr
                            Cmd.ExecuteNonQuery()
                        Else
                            ' The new id is fetched before it is known whether an insert will run.
                            ' Both insert paths below use the same id.
                            intRowCount = GetNewRecordId(Cmd, "AppointmentDetail", "SchA_Id")
                            blnRowSave = False
                            If dSData.Tables("dgvAppointment") IsNot Nothing Then
                                ' Only in save-as mode, and only when the dataset table has a row
                                ' at the same index, is that stored row checked. A RowStatus of 0
                                ' makes it the source of the insert instead of the grid.
                                If dSData.Tables("dgvAppointment").Rows.Count > intRowCt And blnSaveAs Then
                                    If dSData.Tables("dgvAppointment").Rows(intRowCt).Item("RowStatus") = 0 Then
                                        sqlstr = "insert into AppointmentDetail (SchA_Id,SchA_Schid,"
                                        If IsDate(dSData.Tables("dgvAppointment").Rows(intRowCt).Item("dgvColDate")) Then
                                            sqlstr &= "SchA_Date,"
                                        End If
                                        ' Values must follow the column list exactly, so the
                                        ' optional date value is added under the same IsDate test
                                        ' that added SchA_Date.
                                        sqlstr &= "SchA_LocationID,SchA_MwithId,SchA_PTelNo1,SchA_PTelNo2,SchA_CompNameId,SchA_Comment,SchA_SchVid,ModifiedBy,ModifiedDate) values(" & intRowCount & "," & lngRecordId & ","
                                        If IsDate(dSData.Tables("dgvAppointment").Rows(intRowCt).Item("dgvColDate")) Then
                                            sqlstr &= "'" & Format(dSData.Tables("dgvAppointment").Rows(intRowCt).Item("dgvColDate"), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                                        End If
                                        sqlstr &= Val(dSData.Tables("dgvAppointment").Rows(intRowCt).Item("LocationId") & "") & "," & _
                                        Val(dSData.Tables("dgvAppointment").Rows(intRowCt).Item("MeetWithId") & "") & ",'" & _
                                        FormatString(dSData.Tables("dgvAppointment").Rows(intRowCt).Item("dgvColTelNo") & "") & "','" & _
                                        FormatString(dSData.Tables("dgvAppointment").Rows(intRowCt).Item("dgvColMobileNo") & "") & "'," & _
                                        Val(dSData.Tables("dgvAppointment").Rows(intRowCt).Item("CompanyId") & "") & ",'" & FormatString(dSData.Tables("dgvAppointment").Rows(intRowCt).Item("dgvColSubject") & "") & "',"
                                        ' Records copied from the dataset row get 0 as the visit
                                        ' link.
                                        sqlstr &= "0," & 1 & ",'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                                        Cmd.CommandText = sqlstr
                                        Cmd.ExecuteNonQuery()
                                        blnRowSave = True
                                    End If
                                End If
                            End If
                            ' This path runs when the dataset path inserted nothing, but only for
                            ' rows with a location. In save-as, a row with an empty location and
                            ' no qualifying dataset row is therefore skipped.
                            If Not blnRowSave And Trim(.item("dgvColLocation", intRowCt).value & "") <> "" Then
                                sqlstr = "insert into AppointmentDetail (SchA_Id,SchA_Schid,"
                                If IsDate(.item("dgvColDate", intRowCt).value) Then
                                    sqlstr &= "SchA_Date,"
                                End If
                                sqlstr &= "SchA_LocationID,SchA_MwithId,SchA_PTelNo1,SchA_PTelNo2,SchA_CompNameId,SchA_Comment,SchA_SchVid,ModifiedBy,ModifiedDate) values(" & intRowCount & "," & lngRecordId & ","
                                If IsDate(.item("dgvColDate", intRowCt).value) Then
                                    sqlstr &= "'" & Format(.item("dgvColDate", intRowCt).value, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',"
                                End If
                                sqlstr &= Val(.item("dgvColLocation", intRowCt).tag & "") & "," & _
                                Val(.item("dgvColMeetingWith", intRowCt).tag & "") & ",'" & _
                                FormatString(.item("dgvColTelNo", intRowCt).value & "") & "','" & _
                                FormatString(.item("dgvColMobileNo", intRowCt).value & "") & "'," & _
                                Val(.item("dgvColCompany", intRowCt).tag & "") & ",'" & FormatString(.item("dgvColSubject", intRowCt).value & "") & "',"
                                ' The visit id comes from the same lookup as in the update. Here 0
                                ' is written when no source has a value, so the column count still
                                ' matches.
                                If .item("dgvColButton", intRowCt).Tag IsNot Nothing Then
                                    If mfrm.dgvVReport.Item("dgvColId", CInt(.item("dgvColButton", intRowCt).Tag & "")).value Is Nothing Then
                                        If dSData.Tables("dgvVReport").Rows.Count > CInt(.item("dgvColButton", intRowCt).Tag & "") Then
                                            sqlstr &= Val(dSData.Tables("dgvVReport").Rows(.item("dgvColButton", intRowCt).Tag & "")("dgvColId") & "") & ","
                                        Else
                                            sqlstr &= "0,"
                                        End If
                                    Else
                                        sqlstr &= Val(mfrm.dgvVReport.Item("dgvColId", CInt(.item("dgvColButton", intRowCt).Tag & "")).value & "") & ","
                                    End If
                                Else
                                    sqlstr &= "0,"
                                End If
                                sqlstr &= 1 & ",'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                                Cmd.CommandText = sqlstr
                                Cmd.ExecuteNonQuery()
                                ' Writing the new id back makes the next save update this row
                                ' instead of inserting it again. On save-as, a row that already
                                ' had an id takes the new one.
                                If Val(.item("dgvColId", intRowCt).value & "") = 0 Or blnSaveAs Then
                                    .item("dgvColId", intRowCt).value = intRowCount
                                End If
                            End If
                        End If
                    Else
                        ' A row whose location was cleared but which has a saved id is deleted
                        ' outside save-as. Clearing the id stops the next save from deleting it
                        ' again, and the row is inserted fresh if a location is entered later.
                        If Val(.item("dgvColId", intRowCt).value & "") > 0 And blnSaveAs = False Then
                            sqlstr = "delete from AppointmentDetail where SchA_Id=" & Val(.item("dgvColId", intRowCt).value & "")
                            Cmd.CommandText = sqlstr
                            Cmd.ExecuteNonQuery()
                            .item("dgvColId", intRowCt).value = ""
                        End If
                    End If
                Next
                ' ArrDeletedRecord(5) holds a comma list of ids for rows removed from the grid. It
                ' is not used during save-as, because the original records must stay.
                If ArrDeletedRecord(5) <> "" And blnSaveAs = False Then
                    sqlstr = Trim(ArrDeletedRecord(5))
                    ' A trailing comma is dropped first so the split does not yield an empty last
                    ' entry. For example, "12,7," becomes "12,7".
                    If Right(sqlstr, 1) = "," Then
                        sqlstr = Left(sqlstr, Len(sqlstr) - 1)
                    End If
                    ' Each entry goes through Val and invariant formatting, so only numbers reach
                    ' the SQL. "12,7" stays "12,7", a non-numeric entry becomes 0, and the
                    ' statement ends as "SchA_Id in(12,7)".
                    sqlstr = String.Join(",", Array.ConvertAll(sqlstr.Split(","c), Function(s As String) Val(s).ToString(System.Globalization.CultureInfo.InvariantCulture)))
                    sqlstr = "delete from AppointmentDetail where SchA_Id in(" & sqlstr & ")"
                    Cmd.CommandText = sqlstr
                    Cmd.ExecuteNonQuery()
                End If
            End With
            Result = True
        Catch ex As Exception
            ' The error is reported through ShowMessage using Err.Description rather than being
            ' rethrown, so callers learn of a failure only from the False return.
            Call ShowMessage(Err.Description, "Warning")
            Result = False
        End Try
        Return Result
    End Function

End Class
