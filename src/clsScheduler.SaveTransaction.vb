' Saves a trip schedule from the form mfrm into the database behind AccessConn. SaveTransaction
' first runs ValidateData, then inserts or updates the SchedulerMaster row, then passes one shared
' OleDbCommand to each detail saver in a fixed order. Only when every step succeeds does it record
' the id in lngLastSchId and report success. lngRecordId decides between insert and update, and
' list positions map to ids through arrays such as ArrEmpId and ArrCurrency. Option Compare Text
' makes the string comparisons and InStr here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class clsScheduler

    ''' <summary>
    ''' Arr is read as parallel to the column's item list: the id at Arr(i) belongs to the item at
    ''' position i. Example: if Arr is {4, 9, 12}, a cell tagged "9" whose value is not among the
    ''' items is set to items(1).
    ''' </summary>
    Private Sub RefreshComboCells(ByVal dgv As Object, ByVal pColumnName As String, ByVal Arr As Int32())
        Try
            For lngCounter As Int32 = 0 To dgv.Rows.Count - 1
                ' Appending "" turns a Nothing tag into an empty string, so Val gives 0 and the
                ' row is skipped; only tags with a positive number are remapped.
                If Val(dgv.item(pColumnName, lngCounter).tag & "") > 0 Then
                    ' Cells that already hold a listed value are left as they are, even if their
                    ' tag points elsewhere.
                    If dgv.Columns(pColumnName).items.indexof(dgv.item(pColumnName, lngCounter).value) < 0 Then '*******This condition to avoid error in case of value not selected in combo box******
                        ' An id that is not in Arr leaves the cell unchanged.
                        If Not Array.IndexOf(Arr, CInt(Val(dgv.item(pColumnName, lngCounter).tag & ""))) < 0 Then
                            dgv.item(pColumnName, lngCounter).value = dgv.Columns(pColumnName).items(Array.IndexOf(Arr, CInt(Val(dgv.item(pColumnName, lngCounter).tag & ""))))
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub setEmployeeCode()
        Dim ObjCmd As OleDbCommand = Nothing
        Try
            ' With no employee selected there is nothing to look up, so the code box is cleared
            ' instead.
            If mfrm.CmbEmployee.SelectedIndex >= 0 Then
                ObjCmd = New OleDb.OleDbCommand
                ObjCmd.Connection = AccessConn
                ObjCmd.CommandType = CommandType.Text
                ObjCmd.CommandText = "select Emp_Code from EmployeeMaster where Emp_Id=" & ArrEmpId(mfrm.CmbEmployee.SelectedIndex)
                ' When no row matches, ExecuteScalar returns Nothing, and appending "" turns that
                ' into an empty code.
                mfrm.TxtEmpCode.Text = ObjCmd.ExecuteScalar & ""
                ObjCmd.Dispose()
            Else
                mfrm.TxtEmpCode.Text = ""
            End If
        Catch ex As Exception
            ShowMessage(Err.Description, "Warning")
        Finally
            If Not ObjCmd Is Nothing Then ObjCmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' This is used to insert / save data of trip 
    ''' </summary>
    ''' <returns>true if inserted / saved successfully</returns> 
    Public Function SaveTransaction(Optional ByVal ShowMsg As Boolean = True, Optional ByVal blnSaveAs As Boolean = False) As Boolean
        Dim ObjCmd As OleDbCommand = Nothing
        Dim lngNewRecordId As Integer
        Dim strQry As String
        Try
            mfrm.Cursor = Cursors.WaitCursor
            SaveTransaction = False

            ObjCmd = New OleDbCommand
            ObjCmd.Connection = AccessConn
            ObjCmd.CommandType = CommandType.Text

            ' For Save As the new row gets a fresh id, so the name check excludes id 0 and must
            ' not clash with any saved trip, including the one being copied.
            If ValidateData(IIf(blnSaveAs, 0, lngRecordId)) Then

                ' A record id of 0 or less means the trip has never been saved; Save As always
                ' inserts.
                If lngRecordId <= 0 Or blnSaveAs Then   'Insert
                    lngNewRecordId = GetNewRecordId(ObjCmd, "SchedulerMaster", "Sch_Id")
                    ' Dates are written as text in the application's short date pattern, so the
                    ' stored form follows the current culture.
                    strQry = "Insert into SchedulerMaster (Sch_Id,Sch_Name,Sch_From,Sch_To,Sch_EmpId,Sch_Narration,Sch_BCurrId,ModifiedBy,ModifiedDate) values(" & lngNewRecordId & ",'" _
                        & FormatString(mfrm.TxtSchNo.Text) & "','" _
                        & Format(mfrm.DTPSchFrom.Value, _
                            My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString) & "','" _
                        & Format(mfrm.DTPSchTo.Value, _
                            My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString) & "',"
                    ' An unselected employee is stored as id 0, not left empty.
                    If mfrm.CmbEmployee.SelectedIndex < 0 Then
                        strQry = strQry & "0,"
                    Else
                        strQry = strQry & ArrEmpId(mfrm.CmbEmployee.selectedIndex) & ","
                    End If
                    ' The narration is the only bound parameter; OleDb matches "?" by position, so
                    ' the "@Narration" name has no effect.
                    strQry = strQry & "?," _
                        & ArrCurrency(mfrm.CmbBaseCurrency.selectedindex) & ",1,'" & _
                        Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                    ObjCmd.CommandText = strQry
                    ObjCmd.Parameters.AddWithValue("@Narration", Trim(mfrm.TxtNarration.Text))
                    ObjCmd.ExecuteNonQuery()
                    ' Parameters are cleared because the same command object is reused by every
                    ' detail save below.
                    ObjCmd.Parameters.Clear()
                    ' From here on the trip counts as saved, so a later plain save of it takes the
                    ' update branch.
                    lngRecordId = lngNewRecordId
                    mfrm.TxtSchId.Text = lngNewRecordId
                Else 'Update
                    strQry = "update SchedulerMaster set " _
                        & "Sch_Name='" & FormatString(mfrm.TxtSchNo.Text) & "'," _
                        & "Sch_From='" & Format(mfrm.DTPSchFrom.Value, _
                            My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString) & "'," _
                        & "Sch_To='" & Format(mfrm.DTPSchTo.Value, _
                            My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString) & "',"
                    If mfrm.CmbEmployee.SelectedIndex < 0 Then
                        strQry = strQry & "Sch_EmpId=0,"
                    Else
                        strQry = strQry & "Sch_EmpId=" & ArrEmpId(mfrm.CmbEmployee.SelectedIndex) & ","
                    End If
                    ' Same positional parameter as in the insert, with the update keyed on the
                    ' current lngRecordId.
                    strQry = strQry & "Sch_Narration=?,Sch_BCurrId= " _
                        & ArrCurrency(mfrm.CmbBaseCurrency.SelectedIndex) & ",ModifiedBy=1,ModifiedDate='" _
                        & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "' where Sch_Id=" & lngRecordId

                    ObjCmd.CommandText = strQry
                    ObjCmd.Parameters.AddWithValue("@Narration", Trim(mfrm.TxtNarration.Text))
                    ObjCmd.ExecuteNonQuery()
                    ObjCmd.Parameters.Clear()
                End If

                Try
                    ' Detail saves run in this order, and the first one that returns False jumps
                    ' to SaveFailed. The master row written above is not undone, the result stays
                    ' False, and the change flag and deleted-record list keep their values.
                    If Not SaveCustomerList(ObjCmd, blnSaveAs) Then : GoTo SaveFailed : End If
                    'Saving Payment Detail
                    If Not SavePaymentDetail(ObjCmd, blnSaveAs) Then : GoTo SaveFailed : End If
                    'Saving Exchange Detail
                    If Not SaveExchangeDetail(ObjCmd, blnSaveAs) Then : GoTo SaveFailed : End If
                    'Saving Expence Detail
                    If Not SaveExpenceDetail(ObjCmd, blnSaveAs) Then : GoTo SaveFailed : End If
                    'Saving Flight Detail
                    If Not SaveFlightdetail(ObjCmd, blnSaveAs) Then : GoTo SaveFailed : End If
                    'Saving Hotel Detail
                    If Not SaveHotelDetail(ObjCmd, blnSaveAs) Then : GoTo SaveFailed : End If
                    'Saving Visit Report
                    If Not SaveVisitReport(ObjCmd, blnSaveAs) Then : GoTo SaveFailed : End If
                    'Saving Appointment Detail
                    If Not SaveAppointmentDetail(ObjCmd, blnSaveAs) Then : GoTo SaveFailed : End If
                    ' lngLastSchId is set only after every detail save has succeeded.
                    lngLastSchId = lngRecordId
                    RefreshCurrencySummary()
                    mfrm.TsmSaveAs.enabled = True
                    mfrm.Tsbdelete.enabled = True

                    ' Cleared only after every detail save succeeded. The deleted ids are gone from
                    ' the database now, so their list starts empty again.
                    blnDataChange = False 'Setting flag data changed false after saving data
                    ' The list is rebuilt with eight empty slots, indexes 0 to 7.
                    ReDim ArrDeletedRecord(7)
                    SaveTransaction = True
                Catch Ex As Exception
                    ' A database error whose message mentions UNIQUE is taken as a duplicate
                    ' schedule name. Exit Function returns the False set at the start, and the
                    ' Finally block still restores the cursor.
                    If InStr(Ex.Message.ToUpper, "UNIQUE") > 0 Then
                        ShowMessage("Schedule name already exists.", "Warning")
                        Exit Function
                    Else
                        ShowMessage(Ex.Message, "Warning")
                        SaveTransaction = False
                    End If
                End Try
' Target of the failure jumps; control falls through to the cleanup with the result still False.
SaveFailed:
            End If
        Catch ex As Exception
            ' Covers errors raised before the detail saves, such as in validation setup or the
            ' master insert or update, and handles them the same way as the inner handler.
            If InStr(ex.Message.ToUpper, "UNIQUE") > 0 Then
                ShowMessage("Schedule name already exists.", "Warning")
                Exit Function
            Else
                ShowMessage(ex.Message, "Warning")
                SaveTransaction = False
            End If
        Finally
            ' Runs on every exit path, including Exit Function, so the wait cursor never stays on.
            If Not ObjCmd Is Nothing Then ObjCmd.Dispose()
            mfrm.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Checks the trip before it is saved: a name is required and no other trip (pId is excluded,
    ''' 0 for a copy) may have it; then every detail grid is checked by its own validator.
    ''' </summary>
    Private Function ValidateData(ByVal pId As Integer) As Boolean
        Dim ObjCmd As OleDbCommand = Nothing
        ValidateData = False
        Try
            If Trim(mfrm.TxtSchNo.Text) = "" Then
                ShowMessage("Please enter a schedule name to save the schedule. ", "Warning")
                mfrm.TxtSchNo.Focus()
                Exit Function
            End If
            ObjCmd = New OleDbCommand
            ObjCmd.Connection = AccessConn
            ' The name is bound as a parameter, while the excluded id is a number concatenated
            ' into the text.
            ObjCmd.CommandText = "Select 'x' from SchedulerMaster where Sch_Name=? and Sch_Id<>" & pId
            ObjCmd.Parameters.AddWithValue("@SchName", Trim(mfrm.TxtSchNo.Text))
            ' ExecuteScalar gives Nothing when no other trip has the name, and appending "" turns
            ' that into an empty string.
            If Trim(ObjCmd.ExecuteScalar() & "") = "x" Then
                ShowMessage("The schedule name entered already exists.", "Warning")
                mfrm.TxtSchNo.Focus()
                Exit Function
            End If
            ' AndAlso stops at the first failing validator, so only that grid's problem is
            ' reported and the grids after it are not checked.
            ValidateData = ValidatePaymentDetail() AndAlso ValidateExchangeDetail() AndAlso ValidateExpenceDetail() AndAlso _
                ValidateFlightDetail() AndAlso ValidateHotelDetail() AndAlso ValidateAppointmentDetail() AndAlso ValidateVisitReport()
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        Finally
            If Not ObjCmd Is Nothing Then ObjCmd.Dispose()
        End Try
    End Function

End Class
