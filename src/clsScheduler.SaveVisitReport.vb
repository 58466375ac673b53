Imports System.Data.OleDb

Partial Public Class clsScheduler

    ''' <summary>
    ''' Writes the visit report grid of the current trip to the VisitReport table through the
    ''' caller's command object, with lngRecordId stored as SchV_SchId. A row is complete when its
    ''' location Tag is above 0 and its date cell parses as a date. A complete row with no stored id
    ''' is inserted under a new id, and a complete row with an id is updated. An incomplete row that
    ''' carries an id is deleted, and the ids queued in ArrDeletedRecord(6) are deleted after the
    ''' loop. With blnSaveAs, each row takes the insert branch under a fresh id and no deletes run.
    ''' </summary>
    Public Function SaveVisitReport(ByVal Cmd As Object, Optional ByVal blnSaveAs As Boolean = False) As Boolean
        'Purpose: To save the visit report numbers for a Trip
        'Input :  mfrm.DgvVReport is the virtual table that holds the visit report
        'Output: boolean by name SaveVisitReport,True=Success

        Dim lngNewId As Integer, bInsert As Boolean = False, i As Integer
        Dim SQLStmt1 As String
        Try

            ' The result stays False until the final assignment, so any exception before it leaves
            ' the function returning False.
            SaveVisitReport = False
            With mfrm.dgvVReport

                ' Rows are matched by index in both the grid and the dgvVReport dataset table, so
                ' the two must keep the same row order.
                For i = 0 To .Rows.count - 1
                    ' And binds tighter than Or, so this reads (location set And date valid) Or
                    ' save-as; on save-as even incomplete rows enter the insert branch.
                    If Val(.Item("dgvColLocation", i).Tag & "") > 0 And IsDate(.Item("dgvColDate", i).Value & "") Or blnSaveAs = True Then
                        If Val(.Item("dgvColId", i).Value & "") <= 0 Or blnSaveAs Then
                            ' The id is fetched before either insert path, so both paths use the
                            ' same value and it can be written back to the grid afterwards.
                            lngNewId = GetNewRecordId(Cmd, "VisitReport", "SchV_Id")
                            bInsert = False
                            'First try to see if there are any records to be saved from the scheduler window,
                            'if new row ,insert
                            If Not dSData.Tables("dgvVReport") Is Nothing Then
                                ' On save-as, a dataset row at the same index is used in place of
                                ' the grid cells; it supplies LocationId and CompanyId from its
                                ' own columns rather than from the cell Tags.
                                If dSData.Tables("dgvVReport").Rows.Count > i And blnSaveAs Then
                                    ' Only a dataset row with RowStatus 0 is copied here; any
                                    ' other status falls through to the grid insert below.
                                    If dSData.Tables("dgvVReport").Rows(i).Item("RowStatus") = 0 Then

                                        ' Dates are written as quoted text in the application
                                        ' culture's short date pattern followed by its short time
                                        ' pattern, and ModifiedBy is always the constant 1.
                                        SQLStmt1 = "Insert into VisitReport (SchV_Id,SchV_SchId,SchV_LocationId,SchV_Date,SchV_CustomerId,SchV_CustPresent,SchV_Agent,SchV_AgentPresent,SchV_Subject,SchV_Synopsis,SchV_Conclusion,SchV_Action,SchV_Recommendation,ModifiedBy,ModifiedDate) values(" _
                                                & lngNewId & "," _
                                                & lngRecordId & "," _
                                                & CStr(Val(dSData.Tables("dgvVReport").Rows(i).Item("LocationId") & "")) & ",'" _
                                                & Format(CDate(dSData.Tables("dgvVReport").Rows(i).Item("dgvColDate")), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "'," & CStr(Val(dSData.Tables("dgvVReport").Rows(i).Item("CompanyId") & "")) & ",'" _
                                                & FormatString(CStr(dSData.Tables("dgvVReport").Rows(i).Item("dgvColCompPresent"))) & "','" _
                                                & FormatString(CStr(dSData.Tables("dgvVReport").Rows(i).Item("dgvColAgent"))) & "','" _
                                                & FormatString(CStr(dSData.Tables("dgvVReport").Rows(i).Item("dgvColAgPresent"))) & "','" _
                                                & FormatString(CStr(dSData.Tables("dgvVReport").Rows(i).Item("dgvColSubject"))) & "','" _
                                                & FormatString(CStr(dSData.Tables("dgvVReport").Rows(i).Item("dgvColSynopsis"))) & "','" _
                                                & FormatString(CStr(dSData.Tables("dgvVReport").Rows(i).Item("dgvColConclusion"))) & "','" _
                                                & FormatString(CStr(dSData.Tables("dgvVReport").Rows(i).Item("dgvColAction"))) & "','" _
                                                & FormatString(CStr(dSData.Tables("dgvVReport").Rows(i).Item("dgvColRecommendation"))) & "',1,'" _
                                                & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                                        Cmd.CommandText = SQLStmt1
                                        Cmd.ExecuteNonQuery()
                                        ' Setting bInsert stops the grid insert below from adding
                                        ' a second record for the same row.
                                        bInsert = True
                                    End If
                                End If
                            End If
                            'otherwise insert the record from the grid
                            If Not bInsert And Val(.Item("dgvColLocation", i).Tag) > 0 And IsDate(.Item("dgvColDate", i).Value) Then
                                ' The grid path still requires a location and a valid date, so a
                                ' save-as row without them and without a usable dataset row
                                ' inserts nothing and keeps its old id.
                                SQLStmt1 = "Insert into VisitReport (SchV_Id,SchV_SchId,SchV_LocationId,SchV_Date,SchV_CustomerId,SchV_CustPresent,SchV_Agent,SchV_AgentPresent,SchV_Subject,SchV_Synopsis,SchV_Conclusion,SchV_Action,SchV_Recommendation,ModifiedBy,ModifiedDate) values(" _
                                       & lngNewId & "," _
                                       & lngRecordId & "," _
                                       & CStr(Val(.item("dgvColLocation", i).tag & "")) & ",'" _
                                       & Format(CDate(.item("dgvColDate", i).value), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "'," _
                                       & CStr(Val(.item("dgvColCompany", i).tag & "")) & ",'" _
                                       & FormatString(CStr(.item("dgvColCompPresent", i).value)) & "','" _
                                       & FormatString(CStr(.item("dgvColAgent", i).value)) & "','" _
                                       & FormatString(CStr(.item("dgvColAgPresent", i).value)) & "','" _
                                       & FormatString(CStr(.item("dgvColSubject", i).value)) & "','" _
                                       & FormatString(CStr(.item("dgvColSynopsis", i).value)) & "','" _
                                       & FormatString(CStr(.item("dgvColConclusion", i).value)) & "','" _
                                       & FormatString(CStr(.item("dgvColAction", i).value)) & "','" _
                                       & FormatString(CStr(.item("dgvColRecommendation", i).value)) & "',1,'" _
                                       & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                                Cmd.CommandText = SQLStmt1
                                Cmd.ExecuteNonQuery()
                                bInsert = True
                            End If
                        Else
                            ' Update path, reached only for a positive id outside save-as: every
                            ' field is rewritten from the grid, keyed by that id.
                            SQLStmt1 = "update VisitReport set SchV_LocationId=" & Val(.Item("dgvColLocation", i).Tag & "") _
                                & ",SchV_Date='" & Format(CDate(.Item("dgvColDate", i).Value), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "',SchV_CustomerId=" & Val(.Item("dgvColCompany", i).Tag) _
                                & ",SchV_CustPresent='" & FormatString(.Item("dgvColCompPresent", i).Value) & "',SchV_Agent='" & FormatString(.Item("dgvColAgent", i).Value) _
                                & "',SchV_AgentPresent='" & FormatString(.Item("dgvColAgPresent", i).Value) & "',SchV_Subject='" & FormatString(.Item("dgvColSubject", i).Value) _
                                & "',SchV_Synopsis='" & FormatString(.Item("dgvColSynopsis", i).Value) & "',SchV_Conclusion='" & FormatString(.Item("dgvColConclusion", i).Value) _
                                & "',SchV_Action='" & FormatString(.Item("dgvColAction", i).Value) & "',SchV_Recommendation='" & FormatString(.Item("dgvColRecommendation", i).Value) _
                                & "',ModifiedBy=1,ModifiedDate='" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) _
                                & "' where SchV_Id=" & Val(.Item("dgvColId", i).Value)

                            Cmd.CommandText = SQLStmt1
                            Cmd.ExecuteNonQuery()
                        End If
                        ' The new id is written back only when an insert happened, so the next
                        ' save updates this row instead of inserting it again; after save-as the
                        ' grid points at the new copies.
                        If (Val(.Item("dgvColId", i).Value & "") = 0 Or blnSaveAs) And bInsert Then
                            .Item("dgvColId", i).Value = lngNewId

                        End If
                    Else
                        ' A row that lost its location or date but has a stored id is removed from
                        ' the database; nothing is deleted on save-as.
                        If Val(.Item("dgvColId", i).Value & "") > 0 And Not blnSaveAs Then
                            'delete the record if no Date is entered
                            SQLStmt1 = "delete from VisitReport where SchV_Id=" & Val(.Item("dgvColId", i).Value & "")
                            Cmd.CommandText = SQLStmt1
                            Cmd.ExecuteNonQuery()
                            ' Clearing the id makes Val read 0, so if the row is completed later
                            ' it is inserted as new.
                            .Item("dgvColId", i).Value = ""
                        End If
                    End If
                Next

                'After all the added records delete the records marked as deleted
                If ArrDeletedRecord(6) <> "" And blnSaveAs = False Then
                    ' ArrDeletedRecord(6) holds ids joined by commas and may end with one; for
                    ' example, "12,15," becomes "12,15", and the statement deletes ids 12 and 15
                    ' in one pass.
                    SQLStmt1 = Trim(ArrDeletedRecord(6))
                    If Right(SQLStmt1, 1) = "," Then
                        SQLStmt1 = Left(SQLStmt1, Len(SQLStmt1) - 1)
                    End If
                    SQLStmt1 = "delete from VisitReport where SchV_Id in(" & SQLStmt1 & ")"
                    Cmd.CommandText = SQLStmt1
                    Cmd.ExecuteNonQuery()
                End If
            End With
            ' Success is reported only after every row and the queued deletes have run without an
            ' exception.
            SaveVisitReport = True
        Catch ex As Exception
            ' A warning is shown and False is returned; statements that already ran in the loop
            ' are not undone here.
            ShowMessage(ex.Message, "Warning")
            Return False
        End Try

    End Function


End Class
