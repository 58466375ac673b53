' Handles the scheduler form: it checks visit-report grid rows before a save, tests whether a
' numeric string rounds to non-zero, lets the user pick a schedule from a lookup list, and resets
' the form to a blank record. FindRecord may first save pending edits, then runs a parameterized
' OLE DB query and loads the picked record. It calls ClearControls before setting lngRecordId and
' AssignControlls, because ClearControls sets lngRecordId back to 0. Shared state includes
' lngRecordId, DAAdapter, AccessConn and the default currency globals.
Imports System.Data.OleDb
Imports TripTotal.ModCommon

Partial Public Class clsScheduler
#Region " Functions "
    ''' <summary>
    ''' A row is checked only if its location, company, company present or subject is non-blank, or
    ''' its date parses, so fully blank rows are skipped. At the first failing row it focuses that
    ''' cell, switches to tab index 6 and returns False; a caught exception also returns False.
    ''' </summary>
    Private Function ValidateVisitReport() As Boolean
        Dim varRowIndex As Integer
        Dim varTotalRows As Integer

        Try
            ValidateVisitReport = False
            With mfrm.dgvVReport
                varTotalRows = .Rows.count - 1
                For varRowIndex = 0 To varTotalRows
                    If Trim(.Item("dgvColLocation", varRowIndex).value & "") <> "" Or _
                        Trim(.Item("dgvColCompany", varRowIndex).value & "") <> "" Or _
                        Trim(.Item("dgvColCompPresent", varRowIndex).value & "") <> "" Or _
                        Trim(.Item("dgvColSubject", varRowIndex).value & "") <> "" Or _
                        IsDate(.Item("dgvColDate", varRowIndex).value & "") Then
                        ' The location is judged by the cell's Tag, not its text: a Tag of "12"
                        ' passes, while an empty or non-numeric Tag gives Val 0 and fails.
                        If Val(.Item("dgvColLocation", varRowIndex).Tag & "") <= 0 Then
                            ShowMessage("Please enter a valid location to save the visit report.", "Visit Report")
                            .CurrentCell = .Item("dgvColLocation", varRowIndex)
                            mfrm.TCSchedule.SelectedIndex = 6
                            .focus()
                            Exit Function
                        End If
                        If Not IsDate(.Item("dgvColDate", varRowIndex).value & "") Then
                            ShowMessage("Please enter a valid date to save the visit report.", "Visit Report")
                            .CurrentCell = .Item("dgvColDate", varRowIndex)
                            mfrm.TCSchedule.SelectedIndex = 6
                            .focus()
                            Exit Function
                        End If

                    End If
                Next
            End With
            ' Reached only when no row failed.
            ValidateVisitReport = True
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' Blank or whitespace input returns False without formatting. Otherwise the value is rounded
    ''' to two decimals with no grouping, so "0.004" gives 0 and False, while "1.5" gives True.
    ''' </summary>
    Private Function NumberExit(ByVal pValue As String) As Boolean
        ''~~Date  :22-06-2006
        ''~~Reason:Function Tests the total validity
        NumberExit = False
        If Trim(pValue) <> "" Then
            If Not CDbl(FormatNumber(pValue, 2, TriState.False, TriState.False, TriState.False)) = 0 Then
                NumberExit = True
            End If
        End If
    End Function
    Public Sub FindRecord()
        '    '~~Date    :16-02-2006
        '    '~~Purpose :The function is used to select the fields from the table in the database 
        Dim strSelect As String
        Dim strSchName As String = ""
        Dim varSelectRecord As Int32
        Dim ObjDataTable As DataTable = Nothing
        Try
            ' Answering OK runs SaveTransaction, and a failed save abandons the search so the
            ' edits stay on the form. Any other answer continues without saving.
            If blnDataChange = True Then
                If ShowMessage("Do yo want to save the changes you have made?", "YesNo") = Windows.Forms.DialogResult.OK Then
                    If SaveTransaction(False, False) = False Then Exit Sub
                End If
            End If
            strSelect = "select A.Sch_Id,A.Sch_Name,A.Sch_From,A.Sch_To,C.Emp_Name,C.Emp_Code from SchedulerMaster A  inner join EmployeeMaster C on A.Sch_EmpId=C.Emp_Id "
            ' The name filter applies only when no record is loaded and the box is non-empty. For
            ' example, "Jan" becomes "%Jan%" and is bound to the ? placeholder. OLE DB binds
            ' parameters by position, so the "@SchName" name plays no part.
            If lngRecordId = 0 Then
                If mfrm.txtSchNo.Text <> "" Then
                    strSelect = strSelect + " where Sch_Name like ?"
                    strSchName = "%" & CStr(mfrm.txtSchNo.text) & "%"
                End If
            End If
            strSelect = strSelect + " order by Sch_Name"
            ObjDataTable = New DataTable
            DAAdapter = New OleDbDataAdapter(strSelect, AccessConn)
            If strSchName <> "" Then DAAdapter.SelectCommand.Parameters.AddWithValue("@SchName", strSchName)
            DAAdapter.Fill(ObjDataTable)
            DAAdapter.Dispose()
            ' Captions and widths pair up by position, and the width of 0 hides the Sch_Id column.
            ' A positive result is taken as the chosen Sch_Id.
            varSelectRecord = SelectRecord(ObjDataTable, ";Schedule ;From; To;Employee;Emp id;", "0;150;100;100;100;150;")
            If varSelectRecord > 0 Then
                ' This must run before lngRecordId is assigned, since it resets the id to 0.
                ClearControls()
                lngRecordId = varSelectRecord
                AssignControlls()
                EnableButtons(mfrm, gFind)
            End If
            ObjDataTable.dispose()
            ObjDataTable = Nothing
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        Finally
            If ObjDataTable Is Nothing = False Then
                ObjDataTable.Dispose()
                ObjDataTable = Nothing
            End If
            If DAAdapter Is Nothing = False Then
                DAAdapter.Dispose()
                ObjDataTable = Nothing
            End If
        End Try
    End Sub
    Public Sub ClearControls()
        Try
            Dim varCommCheck As OleDbCommand = Nothing
            dSData = New DataSet
            ' The combo text is read before ModCommon.ClearControls resets the form.
            Dim varBaseCurr As String : varBaseCurr = mfrm.CmbBaseCurrency.Text
            lngRecordId = 0
            ModCommon.ClearControls(mfrm)
            mfrm.dgvCustomer.rows.add(6)
            mfrm.TxtTotal.Text = ""
            mfrm.ChkHide.Checked = True
            mfrm.TxtNarration.Text = gStrNarration
            mfrm.CmbEmployee.selectedIndex = Array.IndexOf(ArrEmpId, gDefltEmpId)
            ' If the shown base currency differs from the stored default name, the default id is
            ' re-read from the schedule with the highest Sch_Id. An empty result keeps the old
            ' gDefltCurrId.
            If varBaseCurr <> gDefltCurrName Then
                varCommCheck = New OleDbCommand
                varCommCheck.Connection = AccessConn
                varCommCheck.CommandType = CommandType.Text
                varCommCheck.CommandText = "Select Curr_Id from CurrencyMaster A inner join SchedulerMaster B on A.Curr_Id=B.Sch_BCurrId  where B.Sch_Id in(select Max(Sch_Id) from SchedulerMaster)"
                varBaseCurr = varCommCheck.ExecuteScalar & ""
                If varBaseCurr <> "" Then gDefltCurrId = Val(varBaseCurr)
                varCommCheck.Dispose()
                mfrm.CmbBaseCurrency.selectedIndex = Array.IndexOf(ArrCurrency, gDefltCurrId)
                gDefltCurrName = mfrm.CmbBaseCurrency.text
            Else
                mfrm.CmbBaseCurrency.selectedIndex = Array.IndexOf(ArrCurrency, gDefltCurrId)
            End If
            mfrm.TsmSaveAs.enabled = False
            mfrm.TsbDelete.enabled = False
            ' ReDim drops the earlier contents and leaves eight empty slots, indexes 0 to 7.
            ReDim ArrDeletedRecord(7)
            ' The freshly cleared form is marked as unchanged.
            DataChange = False
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")

        End Try
    End Sub
#End Region

End Class
