' Loads the schedule whose id is in lngRecordId from the OLE DB connection AccessConn into the
' form mfrm: the header fields, up to six customer names, and seven detail grids. Each detail
' query fills a named table in dSData, whose column aliases are named like the grid columns. The
' matching grid then gets one blank row per table row, and a GetCellData_ routine fills it from
' that table. The flags blnLoad and mfrm.blnExecute are raised for the load, switched around the
' row adding, and lowered in Finally. After the grids are filled, the currency summary and expense
' total are recomputed and DataChange is cleared.
Imports System.Data.OleDb
Partial Public Class clsScheduler


    ''' <summary>
    ''' If no SchedulerMaster row matches lngRecordId, the form is left as it was; only the flags
    ''' and the cursor are reset in Finally.
    ''' </summary>
    Public Sub AssignControlls()
        ' Holds the expense sum in base currency, shown later in txtTotal.
        Dim dblTemp As Double
        Dim dt As DataTable = Nothing
        Dim intloop As Integer
        Dim strSql As String
        Try
            ' blnLoad stays True until every grid row is filled. Finally clears it even when an
            ' error or a missing record ends the load early.
            blnLoad = True
            mfrm.Cursor = Cursors.WaitCursor
            mfrm.blnExecute = True

            ' The inner join on CurrencyMaster drops a schedule whose base currency id has no
            ' match, so nothing loads. The left join on EmployeeMaster keeps a schedule with no
            ' employee, leaving Emp_Code null.
            strSql = "select A.*,C.Emp_Name,C.Emp_Code,B.Curr_Name from (SchedulerMaster A  inner join " & _
                   "CurrencyMaster B on A.Sch_BCurrId=B.Curr_Id)  left join EmployeeMaster C on A.Sch_EmpId=C.Emp_Id  where " & _
                  "A.Sch_Id=" & lngRecordId

            dt = New DataTable
            DAAdapter = New OleDbDataAdapter(strSql, AccessConn)
            DAAdapter.Fill(dt)
            ' The rows are already in dt after Fill, so the adapter can be disposed. The same
            ' pattern repeats for every query below.
            DAAdapter.Dispose()
            If dt.Rows.Count > 0 Then
                mfrm.TxtSchId.Text = dt.Rows(0).Item("Sch_Id")
                mfrm.TxtSchNo.Text = dt.Rows(0).Item("Sch_Name")
                ' A null Sch_from or Sch_To cannot be assigned to the picker, so it throws and
                ' ends up in the Catch below.
                mfrm.DTPSchFrom.Value = dt.Rows(0).Item("Sch_from")
                mfrm.DTPSchTo.Value = dt.Rows(0).Item("Sch_To")
                ' Array.IndexOf gives -1 when the stored id is not in ArrEmpId, which leaves the
                ' combo with no selection. The same holds for ArrCurrency on the next line.
                mfrm.CmbEmployee.selectedIndex = Array.IndexOf(ArrEmpId, dt.Rows(0).Item("Sch_EmpId"))
                mfrm.CmbBaseCurrency.selectedindex = Array.IndexOf(ArrCurrency, dt.Rows(0).Item("Sch_BCurrId"))
                ' Concatenating with "" turns a DBNull into an empty string, so an unmatched
                ' employee shows a blank code.
                mfrm.TxtEmpCode.Text = dt.Rows(0).Item("Emp_Code") & ""
                mfrm.TxtNarration.Text = dt.Rows(0).Item("Sch_Narration") & ""
                dt.Dispose()
                strSql = "select * from CustomerList where ScC_SchId=" & lngRecordId & " order by ScC_Id "
                dt = New DataTable
                DAAdapter = New OleDbDataAdapter(strSql, AccessConn)
                DAAdapter.Fill(dt)
                DAAdapter.Dispose()
                ' The customer grid always has exactly six rows. For example, 8 customers fill
                ' rows 0–5 and the last two are dropped, while 3 customers leave rows 3–5 blank.
                With mfrm.dgvCustomer
                    .rows.clear()
                    .rows.add(6)
                    .AllowUsertoAddRows = False
                    For intloop = 0 To dt.Rows.Count - 1
                        .item(0, intloop).value = dt.Rows(intloop).Item("scC_Id")
                        .item(1, intloop).value = dt.Rows(intloop).Item("ScC_CustName") & ""
                        ' The exit comes after row 5 is written, so it stops at the sixth
                        ' customer.
                        If intloop >= 5 Then Exit For
                    Next
                End With
                dt.Dispose()
                ' Each amount is divided by its rate to bring it into base currency, and a rate of
                ' zero or below counts as 1. For example, 200 at rate 4 adds 50, and 200 at rate 0
                ' adds 200.
                strSql = "Select sum(ExpD_Amount/ iif(ExpD_CurrRate <=0,1,ExpD_CurrRate)) from ExpenceDetail where ExpD_SchId=" & lngRecordId
                dt = New DataTable
                DAAdapter = New OleDbDataAdapter(strSql, AccessConn)
                DAAdapter.Fill(dt)
                DAAdapter.Dispose()
                If dt.Rows.Count > 0 Then
                    ' SUM over no matching rows returns a single null row, which is treated as 0.
                    If dt.Rows(0).Item(0) Is DBNull.Value Then
                        dblTemp = 0
                    Else
                        dblTemp = dt.Rows(0).Item(0)
                    End If
                Else
                    dblTemp = 0
                End If
                mfrm.Refresh()

                ' The dgvCol aliases carry the shown values, the bare Id aliases keep the raw
                ' keys, and the constant 0 columns start each row unselected with RowStatus 0.
                ' Left joins keep flights whose parameter ids have no match, with a null name.
                strSql = "select SchF_Id as dgvColId,0 as dgvColSelect, B.Prm_Name as dgvColFrom,C.Prm_Name as dgvColTo,D.Prm_Name as dgvColAirLine, SchF_PNRNo as dgvColPNRNo," & _
                "SchF_FlightNo as dgvColFlightNo,SchF_SeatNo as dgvCoLSeatNo,SchF_Departure as dgvColDepDate, SchF_Arrival as dgvColArrDate," & _
                "E.Prm_Name as dgvColDOM,F.Prm_Name as dgvColPUM,  SchF_FromId as FromId,SchF_ToId as ToId,SchF_AirlineId as AirLineId," & _
                "SchF_DOMId as DOMId,SchF_POMId as PUMId,0 as RowStatus  from (((((FlightDetail A left join ParameterMaster B on A.SchF_FromId=B.Prm_Id) " & _
                " left join ParameterMaster C on A.SchF_ToId=C.Prm_Id )  left join ParameterMaster D on A.SchF_AirlineId=D.Prm_Id)  left join ParameterMaster E " & _
                "on A.SchF_DOMId=E.Prm_Id)  left join ParameterMaster F on A.SchF_POMId=F.Prm_Id)  where SchF_SchId=" & lngRecordId & " order by SchF_Departure,SchF_Id "
                ' Clearing the table stops Fill from adding this record's rows after the ones from
                ' the last record loaded. On the first load the table does not exist yet, and Fill
                ' creates it.
                If dSData.Tables("dgvFlight") Is Nothing = False Then dSData.Tables("dgvFlight").Clear()
                DAAdapter = New OleDbDataAdapter(strSql, AccessConn)
                DAAdapter.Fill(dSData, "dgvFlight")
                DAAdapter.Dispose()

                strSql = "select SchH_Id as dgvColId,0 as dgvColSelect,B.Prm_name as dgvColName,SchH_Address as dgvColAdd,SchH_CommId as dgvColConfId," & _
                "SchH_TelNo as dgvColTelNo,C.Prm_name as dgvColRoomType,SchH_CheckIn as dgvColCheckIn,SchH_CheckOut as dgvColCheckOut," & _
                "SchH_Rate as dgvColRate,SchH_HotelId as HotelId,SchH_RTypeId as RommTypeId,0 as RowStatus from (HotelDetail A " & _
                " left join ParameterMaster B on A.SchH_HotelId=B.Prm_id)  left join ParameterMaster C on A.SchH_RTypeId=C.Prm_id where " & _
                "SchH_SchId=" & lngRecordId & " order by SchH_CheckIn,SchH_Id "
                If dSData.Tables("dgvHotel") Is Nothing = False Then dSData.Tables("dgvHotel").Clear()
                DAAdapter = New OleDbDataAdapter(strSql, AccessConn)
                DAAdapter.Fill(dSData, "dgvHotel")
                DAAdapter.Dispose()

                strSql = "Select SchA_Id as dgvColId,0 as dgvColSelect,SchA_Date as dgvColDate,B.Prm_name as dgvColLocation, M.Prm_name as dgvColMeetingWith," & _
                        "SchA_PTelNo1 as dgvColTelNo,SchA_PTelNo2 as dgvColMobileNo, C.Prm_name as dgvColCompany,SchA_Comment as dgvColSubject," & _
                        "SchA_LocationId as LocationId, SchA_MwithId as MeetWithId,SchA_CompNameId as CompanyId,SchA_SchVId,0 as RowStatus from (((AppointmentDetail A " & _
                        " left join ParameterMaster B on A.SchA_LocationId=B.Prm_id)  left join ParameterMaster M on A.SchA_MwithId=M.Prm_id)  left join " & _
                        "ParameterMaster C on A.SchA_CompNameId=C.Prm_id)  where SchA_SchId=" & lngRecordId & " order by SchA_Date"
                If dSData.Tables("dgvAppointment") Is Nothing = False Then dSData.Tables("dgvAppointment").Clear()
                DAAdapter = New OleDbDataAdapter(strSql, AccessConn)
                DAAdapter.Fill(dSData, "dgvAppointment")
                DAAdapter.Dispose()

                ' Unlike the sum above, these inner joins leave out any expense whose payment
                ' mode, category or currency id has no match. Such a row still counts in dblTemp.
                strSql = "select ExpD_id as dgvColId,0 as dgvColSelect,ExpD_Description as dgvColDesc, ExpD_Remarks as dgvColRemark,ExpD_ExpDate as dgvColDate, " & _
                "PM.Prm_Name as dgvColPymtMode, CR.Curr_Name as dgvColCurrency,ExpD_CurrRate as dgvColExRate,ExpD_Amount as dgvColAmount, CTG.Prm_Name as dgvColCategory," & _
                "ExpD_Amount/ iif(ExpD_CurrRate<=0,1,ExpD_CurrRate) as dgvColBase,  ExpD_PMPrmId as PymtModeId, ExpD_CurrId as CurrencyId,ExpD_CtgPrmId as CategoryId, " & _
                "PM.Prm_Description as Prmcoh,0 as RowStatus from (((ExpenceDetail A inner join ParameterMaster PM on  A.ExpD_PMPrmId=PM.Prm_Id) inner join ParameterMaster CTG " & _
                "on  A.ExpD_CtgPrmId=CTG.Prm_Id) inner join CurrencyMaster CR on  A.ExpD_CurrId=CR.Curr_Id) where ExpD_SchId=" & lngRecordId & " order by " & _
                "Expd_ExpDate,ExpD_Id"
                If dSData.Tables("dgvExpense") Is Nothing = False Then dSData.Tables("dgvExpense").Clear()
                DAAdapter = New OleDbDataAdapter(strSql, AccessConn)
                DAAdapter.Fill(dSData, "dgvExpense")
                DAAdapter.Dispose()

                ' The total shows two decimals with a leading zero, negative values in parentheses
                ' and digit grouping. For example, -1234.5 shows as "(1,234.50)" under a culture
                ' that uses commas for grouping.
                mfrm.txtTotal.Text = FormatNumber(dblTemp, 2, True, True, True)

                ' The inner joins leave out any receipt or payment whose mode or currency has no
                ' match.
                strSql = "select RP_Id as dgvColId,0 as dgvColSelect,RP_Date as dgvColDate,TM.Prm_Name as dgvColMode,RP_Amount as dgvColAmount," & _
                "CR.Curr_Name as dgvColCurrency,RP_Remarks as dgvColRemark, RP_ModePrmId as TransModeId,RP_CurrId as CurrencyId,0 as RowStatus from " & _
                "((RecPayDetail A " & _
                " inner join ParameterMaster TM on A.RP_ModePrmId=TM.Prm_Id)  inner join CurrencyMaster CR on A.RP_CurrId=CR.Curr_Id) " & _
                " where A.RP_SchId=" & lngRecordId & " order by RP_Date,RP_Id"
                If dSData.Tables("dgvAdvance") Is Nothing = False Then dSData.Tables("dgvAdvance").Clear()
                DAAdapter = New OleDbDataAdapter(strSql, AccessConn)
                DAAdapter.Fill(dSData, "dgvAdvance")
                DAAdapter.Dispose()

                ' The rate is worked out in the query as the received amount over the given
                ' amount. For example, 100 exchanged into 370 gives 3.7.
                strSql = "select Ex_Id as dgvColId,0 as dgvColSelect,Ex_Date as dgvColDate,S.Curr_Name as dgvColExFrom, Ex_SAmt as dgvColFrAmount," & _
                       "D.Curr_Name as dgvColExTo,Ex_DAmt as dgvColToAmount,Ex_DAmt/Ex_SAmt as dgvColExRate, Ex_Remarks as dgvColRemark, " & _
                       "Ex_SCurrId as ExchFromId,Ex_DCurrId as ExchToId,0 as RowStatus from ((CurrExchangeDetail A " & _
                       " inner join CurrencyMaster S on A.Ex_SCurrId=S.Curr_Id)  inner join CurrencyMaster D on A.Ex_DCurrId=D.Curr_Id) " & _
                       " where A.Ex_SchId=" & lngRecordId & " order by Ex_Date,Ex_Id"
                If dSData.Tables("dgvExchange") Is Nothing = False Then dSData.Tables("dgvExchange").Clear()
                DAAdapter = New OleDbDataAdapter(strSql, AccessConn)
                DAAdapter.Fill(dSData, "dgvExchange")
                DAAdapter.Dispose()

                ' Left joins keep a visit whose location or customer id has no match, with a null
                ' name.
                strSql = "select SchV_Id as dgvColId,0 as dgvColSelect,B.Prm_name as dgvColLocation, SchV_Date as dgvColDate,C.Prm_name as dgvColCompany," & _
                "SchV_CustPresent as dgvColCompPresent, SchV_Agent as dgvColAgent,SchV_AgentPresent as dgvColAgPresent,SchV_Subject as dgvColSubject," & _
                " SchV_Synopsis as dgvColSynopsis,SchV_Conclusion as dgvColConclusion,SchV_Action as dgvColAction, " & _
                "SchV_Recommendation as dgvColRecommendation,SchV_LocationId as LocationId ,SchV_CustomerId as CompanyId,0 as RowStatus from ((VisitReport A  " & _
                " left join ParameterMaster B on A.SchV_LocationId=B.Prm_id)  left join ParameterMaster C on " & _
                "A.SchV_CustomerId=C.Prm_id)  where A.SchV_SchId=" & lngRecordId & " order by SchV_Date,SchV_Id "
                If dSData.Tables("dgvVReport") Is Nothing = False Then dSData.Tables("dgvVReport").Clear()
                DAAdapter = New OleDbDataAdapter(strSql, AccessConn)
                DAAdapter.Fill(dSData, "dgvVReport")
                DAAdapter.Dispose()


                ' dgvcoh is cleared here but not filled by this method.
                mfrm.dgvFlight.rows.clear()
                mfrm.dgvHotel.rows.clear()
                mfrm.dgvAppointment.rows.clear()
                mfrm.dgvExpense.rows.clear()
                mfrm.dgvAdvance.rows.clear()
                mfrm.dgvVReport.rows.clear()
                mfrm.dgvExchange.rows.clear()
                mfrm.dgvcoh.rows.clear()
                mfrm.blnExecute = False
                ' AddCopies copies the row at index 0 n times, so each grid must still have a row
                ' 0, such as its new-row placeholder, after the clear. Without one it throws and
                ' the load ends in Catch. Grid row i then lines up with table row i.
                If dSData.Tables("dgvAdvance").Rows.Count > 0 Then mfrm.dgvAdvance.Rows.AddCopies(0, dSData.Tables("dgvAdvance").Rows.Count)
                If dSData.Tables("dgvExchange").Rows.Count > 0 Then mfrm.dgvExchange.Rows.AddCopies(0, dSData.Tables("dgvExchange").Rows.Count)
                If dSData.Tables("dgvExpense").Rows.Count > 0 Then mfrm.dgvExpense.Rows.AddCopies(0, dSData.Tables("dgvExpense").Rows.Count)
                If dSData.Tables("dgvFlight").Rows.Count > 0 Then mfrm.dgvFlight.Rows.AddCopies(0, dSData.Tables("dgvFlight").Rows.Count)
                If dSData.Tables("dgvHotel").Rows.Count > 0 Then mfrm.dgvHotel.Rows.AddCopies(0, dSData.Tables("dgvHotel").Rows.Count)
                If dSData.Tables("dgvAppointment").Rows.Count > 0 Then mfrm.dgvAppointment.Rows.AddCopies(0, dSData.Tables("dgvAppointment").Rows.Count)
                If dSData.Tables("dgvVReport").Rows.Count > 0 Then mfrm.dgvVReport.Rows.AddCopies(0, dSData.Tables("dgvVReport").Rows.Count)
                mfrm.blnExecute = True
                ' Mono never marks a row Displayed, so RowStateChanged does not fill the rows there;
                ' each row is filled from its table here (RowStateChanged skips a filled row).
                For I As Integer = 0 To dSData.Tables("dgvAdvance").Rows.Count - 1 : GetCellData_Advance(I) : Next
                For I As Integer = 0 To dSData.Tables("dgvExchange").Rows.Count - 1 : GetCellData_Exchange(I) : Next
                For I As Integer = 0 To dSData.Tables("dgvExpense").Rows.Count - 1 : GetCellData_Expense(I) : Next
                For I As Integer = 0 To dSData.Tables("dgvFlight").Rows.Count - 1 : GetCellData_Flight(I) : Next
                For I As Integer = 0 To dSData.Tables("dgvHotel").Rows.Count - 1 : GetCellData_Hotel(I) : Next
                For I As Integer = 0 To dSData.Tables("dgvAppointment").Rows.Count - 1 : GetCellData_Appointment(I) : Next
                For I As Integer = 0 To dSData.Tables("dgvVReport").Rows.Count - 1 : GetCellData_Report(I) : Next
                ' blnLoad is lowered before the summary and total are computed, so both run over
                ' grids that are fully filled.
                blnLoad = False
                RefreshCurrencySummary()
                CalculateExpTotal()
                ' Records which schedule is now shown on the form.
                lngLastSchId = lngRecordId
                mfrm.TsmSaveAs.enabled = True
                mfrm.tsbdelete.enabled = True
                ' Cleared only after every control has been set, so the record just loaded starts
                ' out as unmodified.
                DataChange = False
                EnableButtons(mfrm, gFind)
                mfrm.blnExecute = False
                ' Exit Sub still runs Finally, which repeats the resets and restores the cursor.
                Exit Sub
            End If

        Catch ex As Exception
            ' Errors are shown as a warning and not rethrown, so a load that fails part way leaves
            ' the form partly filled.
            ShowMessage(ex.Message, "Warning")
        Finally
            ' Runs after success, failure or no match alike, so the flags and wait cursor are
            ' never left set.
            mfrm.blnExecute = False
            blnLoad = False
            mfrm.cursor = Cursors.Default
        End Try


    End Sub

End Class
