' Builds three trip money reports (expenses, advances and currency exchanges) for the schedule
' whose id is in lngRecordId. Each report runs OleDb queries on AccessConn through the shared
' DAAdapter and fills named tables in one DataSet. LoadCustomerList then adds the customer table,
' and each named table is bound to the matching data source of an RDLC file under gReportPath,
' shown in a modal frmReportView owned by mfrm. Before an optional comma-separated id selection is
' spliced into a query's IN clause, SafeIdList strips it to digits and separators. Any exception
' ends the report with a warning message.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms
Partial Public Class clsScheduler
    Private Sub GenerateExpenseReport(ByVal pSelect As String, ByVal pMode As String)
        Dim RSData As New DataSet
        Dim RptSource As ReportDataSource
        Dim rptviewer As frmReportView
        Dim sSQL As String
        Dim I, J, K As Integer
        Dim objParam(0) As ReportParameter
        Try
            ' With the hide box checked, only expense categories that this schedule's expenses use
            ' (narrowed to the selected expenses, if any) become report columns. Otherwise every
            ' EXPCTG category does, so K and the column order follow whichever list this query
            ' returns.
            If mfrm.ChkHide.checked = True Then
                sSQL = "Select Prm_Id,Prm_Name from ParameterMaster A inner join ParameterGroupMaster B on  A.Prm_PrmGId=B.PrmG_Id where B.PrmG_Name='EXPCTG'  and Prm_Id in(select ExpD_CtgPrmId from ExpenceDetail where ExpD_schId=" & lngRecordId
                If pSelect <> "" Then
                    sSQL += " and ExpD_Id in(" & SafeIdList(pSelect) & ")"
                End If
                ' This closes the IN subquery opened above, so it must come after the optional id
                ' filter, which sits inside that subquery.
                sSQL += ")"
            Else
                sSQL = "Select Prm_Id,Prm_Name from ParameterMaster A inner join ParameterGroupMaster B on  A.Prm_PrmGId=B.PrmG_Id where B.PrmG_Name='EXPCTG' "
            End If
            Dim RSCtg As New DataTable
            DAAdapter = New OleDb.OleDbDataAdapter(sSQL, AccessConn)
            DAAdapter.Fill(RSCtg)
            ' K keeps the full category count, which can exceed the ten columns the report has,
            ' and is passed on as PrmCtgCount. With no categories at all, no report is built.
            If RSCtg.Rows.Count > 0 Then
                K = RSCtg.Rows.Count
            Else
                MsgBox("Report cannot be displayed as no records exist.")
                Exit Sub
            End If

            'Load Scheduler Master
            sSQL = "select Sch_Id, Sch_Name, Format(Sch_from,'" & My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_from, Format(Sch_To,'" & My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_To, Emp_CompName, Emp_Name, Emp_Code, Sch_Narration,Curr_Name from (SchedulerMaster A  inner join EmployeeMaster B on A.Sch_EmpId=B.Emp_Id) inner join  CurrencyMaster C on A.Sch_BCurrId=C.Curr_id where Sch_Id=" & lngRecordId
            ' Header data for the schedule: dates come back as text in the application culture's
            ' short date pattern. The inner joins mean a schedule without a matching employee or
            ' base currency yields no header row.
            DAAdapter = New OleDb.OleDbDataAdapter(sSQL, AccessConn)
            DAAdapter.Fill(RSData, "ScedulerMaster")
            sSQL = "SELECT Format(ExpD_ExpDate,'" & My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as ExpD_ExpDate , ExpD_Description, ExpD_Remarks, EM.Curr_Name AS TransCurrName,ExpD_Amount as CtgTotal, ExpD_CurrRate,"
            ' The next ten blocks pivot each expense row into ten category columns. Column n takes
            ' the row's amount divided by its rate when the row's category id equals the id of the
            ' nth fetched category, and is 0 otherwise; columns past K are the literal 0. For
            ' example, with K=2 and category ids 4 and 7, a row of category 7 with amount 500 and
            ' rate 50 gets Ctg2Amount=10 and 0 in every other column.
            If RSCtg.Rows.Count >= 1 Then
                sSQL = sSQL & " IIF(ExpD_CtgPrmId=" & RSCtg.Rows(0).Item("Prm_Id") & ",ExpD_Amount/ExpD_CurrRate,0) AS Ctg1Amount, "
            Else
                sSQL = sSQL & " 0 AS Ctg1Amount, "
            End If
            If RSCtg.Rows.Count >= 2 Then
                sSQL = sSQL & " IIF(ExpD_CtgPrmId=" & RSCtg.Rows(1).Item("Prm_Id") & ",ExpD_Amount/ExpD_CurrRate,0) AS Ctg2Amount, "
            Else
                sSQL = sSQL & " 0 AS Ctg2Amount, "
            End If
            If RSCtg.Rows.Count >= 3 Then
                sSQL = sSQL & " IIF(ExpD_CtgPrmId=" & RSCtg.Rows(2).Item("Prm_Id") & ",ExpD_Amount/ExpD_CurrRate,0) AS Ctg3Amount, "
            Else
                sSQL = sSQL & " 0 AS Ctg3Amount, "
            End If
            If RSCtg.Rows.Count >= 4 Then
                sSQL = sSQL & " IIF(ExpD_CtgPrmId=" & RSCtg.Rows(3).Item("Prm_Id") & ",ExpD_Amount/ExpD_CurrRate,0) AS Ctg4Amount, "
            Else
                sSQL = sSQL & " 0 AS Ctg4Amount, "
            End If
            If RSCtg.Rows.Count >= 5 Then
                sSQL = sSQL & " IIF(ExpD_CtgPrmId=" & RSCtg.Rows(4).Item("Prm_Id") & ",ExpD_Amount/ExpD_CurrRate,0) AS Ctg5Amount, "
            Else
                sSQL = sSQL & " 0 AS Ctg5Amount, "
            End If
            If RSCtg.Rows.Count >= 6 Then
                sSQL = sSQL & " IIF(ExpD_CtgPrmId=" & RSCtg.Rows(5).Item("Prm_Id") & ",ExpD_Amount/ExpD_CurrRate,0) AS Ctg6Amount, "
            Else
                sSQL = sSQL & " 0 AS Ctg6Amount, "
            End If
            If RSCtg.Rows.Count >= 7 Then
                sSQL = sSQL & " IIF(ExpD_CtgPrmId=" & RSCtg.Rows(6).Item("Prm_Id") & ",ExpD_Amount/ExpD_CurrRate,0) AS Ctg7Amount, "
            Else
                sSQL = sSQL & " 0 AS Ctg7Amount, "
            End If
            If RSCtg.Rows.Count >= 8 Then
                sSQL = sSQL & " IIF(ExpD_CtgPrmId=" & RSCtg.Rows(7).Item("Prm_Id") & ",ExpD_Amount/ExpD_CurrRate,0) AS Ctg8Amount, "
            Else
                sSQL = sSQL & " 0 AS Ctg8Amount, "
            End If
            If RSCtg.Rows.Count >= 9 Then
                sSQL = sSQL & " IIF(ExpD_CtgPrmId=" & RSCtg.Rows(8).Item("Prm_Id") & ",ExpD_Amount/ExpD_CurrRate,0) AS Ctg9Amount, "
            Else
                sSQL = sSQL & " 0 AS Ctg9Amount, "
            End If
            ' Written as > 9, this is the same test as >= 10 in the blocks above: it fills the
            ' tenth column only from the tenth fetched category.
            If RSCtg.Rows.Count > 9 Then
                sSQL = sSQL & " IIF(ExpD_CtgPrmId=" & RSCtg.Rows(9).Item("Prm_Id") & ",ExpD_Amount/ExpD_CurrRate,0) AS Ctg10Amount, "
            Else
                sSQL = sSQL & " 0 AS Ctg10Amount, "
            End If
            ' The inner join on ExpenceDetail keeps only schedules that have expense rows, and the
            ' left joins keep rows even when the employee or a currency is absent. TotalAmount is
            ' the same amount-over-rate figure without the category test, so a row's total equals
            ' its category column only for the first ten categories.
            sSQL = sSQL & " ExpD_Amount/ExpD_CurrRate AS TotalAmount FROM (((SchedulerMaster AS A LEFT JOIN  EmployeeMaster AS C ON A.Sch_empID=C.Emp_Id) LEFT JOIN CurrencyMaster AS M ON A.Sch_BCurrId=M.Curr_id) INNER JOIN ExpenceDetail AS E ON A.Sch_Id=E.ExpD_SchId) LEFT JOIN CurrencyMaster AS EM ON E.ExpD_CurrId=EM.Curr_id where ExpD_schId=" & lngRecordId
            If pSelect <> "" Then
                sSQL += " and ExpD_Id in(" & SafeIdList(pSelect) & ")"
            End If
            sSQL += " order by ExpD_ExpDate,E.Expd_Id"
            DAAdapter = New OleDb.OleDbDataAdapter(sSQL, AccessConn)
            DAAdapter.Fill(RSData, "expqry")


            ' Lists one rate per non-base currency used in the schedule, taken from the lowest
            ' ExpD_id for each currency, so the first entry's rate stands for that currency. The
            ' base currency name is embedded as a SQL text literal, which is why its single quotes
            ' are doubled. This table and the payment summary cover the whole schedule, whatever
            ' the selection.
            sSQL = "select '1.00 " & Replace(mfrm.CmbBaseCurrency.Text, "'", "''") & "' as BaseCurrency, Curr_Name,format(ExpD_CurrRate,'#0.0000') as ExpD_CurrRate FROM ExpenceDetail A " & _
 " inner join CurrencyMaster B on A.ExpD_CurrId=B.Curr_id " & _
 " where ExpD_schId=" & lngRecordId & " and ExpD_id in(SELECT min(ExpD_id) as MExpD_id " & _
 " FROM ExpenceDetail where ExpD_schId=" & lngRecordId & " group by ExpD_CurrId) and Curr_id<>" & ArrCurrency(mfrm.CmbBaseCurrency.selectedIndex)
            DAAdapter = New OleDb.OleDbDataAdapter(sSQL, AccessConn)
            DAAdapter.Fill(RSData, "CurrencyList")

            ' Totals the rate-converted amounts per payment mode and transaction currency for the
            ' schedule. Only parameters from the PAYMODE group take part.
            sSQL = "SELECT Prm_Name, Curr_Name,sum(c.ExpD_Amount/ExpD_CurrRate) AS Amount" & _
     " FROM ((ParameterMaster AS A INNER JOIN ParameterGroupMaster AS B ON A.Prm_PrmGId=B.PrmG_Id)" & _
     "INNER JOIN ExpenceDetail AS c ON a.Prm_Id=c.ExpD_PMPrmId)" & _
     " INNER JOIN CurrencyMaster AS d ON d.Curr_Id=c.ExpD_CurrId" & _
     " WHERE B.PrmG_Name='PAYMODE' and c.ExpD_schId=" & lngRecordId & _
     " GROUP BY Prm_Name,Curr_Name"
            DAAdapter = New OleDb.OleDbDataAdapter(sSQL, AccessConn)
            DAAdapter.Fill(RSData, "PaymentModeSummary")

            'Load Customer List
            LoadCustomerList(RSData)

            ' The report is shown only when the selected expenses produced rows. Otherwise the
            ' user sees the same message as when no categories exist.
            If RSData.Tables("expqry").Rows.Count > 0 Then
                rptviewer = New frmReportView
                rptviewer.RptViewer.Reset()
                rptviewer.RptViewer.ProcessingMode = ProcessingMode.Local
                rptviewer.RptViewer.LocalReport.ReportPath = gReportPath & "\rptExpense.rdlc"

                ' The first argument of each ReportDataSource must match a dataset name defined in
                ' the RDLC file, and each table is looked up by the name it was filled under.
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_SceduleMaster", RSData.Tables("ScedulerMaster")))
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_expqry", RSData.Tables("expqry")))
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_PaymentModeSummary", RSData.Tables("PaymentModeSummary")))
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_CurrencyList", RSData.Tables("CurrencyList")))
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_CustomerList", RSData.Tables("CustomerList")))

                ' The upper bound min(K,10)+1 makes room for the count, up to nine captions, the
                ' summary flag and, when K >= 10, the tenth caption at index 11. For example, K=3
                ' gives indices 0..4, with captions at 1..3 and the flag at 4.
                ReDim objParam(Math.Min(K, 10) + 1)
                objParam(0) = New ReportParameter("PrmCtgCount", CStr(K), False)
                For I = 0 To RSCtg.Rows.Count - 1
                    If I < 9 Then
                        objParam(I + 1) = New ReportParameter("PrmCtg" & I + 1 & "Caption", RSCtg.Rows(I).Item("Prm_Name").ToString, False)
                    Else
                        Exit For
                    End If
                Next
                ' The payment summary is hidden when chkCash is checked. SetParameters takes the
                ' flag as text, "True" or "False".
                sSQL = IIf(mfrm.chkCash.checked, "False", "True")
                objParam(I + 1) = New ReportParameter("PrmShowSummary", sSQL, False)
                ' With ten or more categories, the tenth column gets the fixed caption Others
                ' instead of a category name.
                If K >= 10 Then
                    objParam(11) = New ReportParameter("PrmCtg10Caption", "Others", False)
                End If
                ' Every slot of objParam is filled by this point for any K from 1 up, so the
                ' report receives all its parameters in one call.
                rptviewer.RptViewer.LocalReport.SetParameters(objParam)

                rptviewer.RptViewer.RefreshReport()
                rptviewer.RptViewer.ZoomMode = ZoomMode.Percent
                rptviewer.RptViewer.ZoomPercent = 110
                rptviewer.Text = "TripTotal - Expense Details"

                If pMode = "Print" Then
                    rptviewer.ShowDialog(mfrm)
                Else
                    rptviewer.ShowDialog(mfrm)
                End If
                ' The viewer and DataSet are released only after the modal dialog closes.
                rptviewer.Dispose()
                RSData.Dispose()
            Else
                MsgBox("Report cannot be displayed as no records exist.")
            End If
        Catch ex As Exception
            ' Any query, binding or report failure is reported to the user as a warning instead of
            ' being thrown to the caller.
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub GenerateAdvanceReport(ByVal pSelect As String, ByVal pMode As String)
        Dim RSData As New DataSet
        Dim RptSource As ReportDataSource
        Dim rptviewer As frmReportView
        Dim sSQL As String
        Try
            'Load Scheduler Master
            sSQL = "select Sch_Id, Sch_Name, Format(Sch_from,'" & My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_from, Format(Sch_To,'" & My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_To, Emp_CompName, Emp_Name, Emp_Code, Sch_Narration,Curr_Name from (SchedulerMaster A  inner join EmployeeMaster B on A.Sch_EmpId=B.Emp_Id) inner join  CurrencyMaster C on A.Sch_BCurrId=C.Curr_id where Sch_Id=" & lngRecordId
            ' The same schedule header query as in the expense report, filled under the same table
            ' name so that the RDLC data source name matches.
            DAAdapter = New System.Data.OleDb.OleDbDataAdapter(sSQL, AccessConn)
            DAAdapter.Fill(RSData, "ScedulerMaster")

            ' Advance rows come from RecPayDetail, with mode names and currency names joined in.
            ' Because the joins are inner joins, a row without a matching mode parameter or
            ' currency is left out.
            sSQL = "SELECT A.RP_Id,format(A.RP_Date,'" & My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as RP_Date, B.Prm_Name as TransMode, A.RP_Amount,C.Curr_Name as AdvCurrName, A.RP_Remarks " & _
 " FROM (RecPayDetail A INNER JOIN ParameterMaster B ON A.RP_ModePrmId = B.Prm_Id) INNER JOIN CurrencyMaster C ON A.RP_CurrId = C.Curr_Id" & _
 " where RP_schId=" & lngRecordId
            If pSelect <> "" Then
                ' Unlike the expense report, this filter applies to the detail query directly, and
                ' there is no category step.
                sSQL += " and A.RP_Id in(" & SafeIdList(pSelect) & ")"
            End If
            sSQL += " order by A.RP_Date,A.RP_Id"

            'Load RecPay Detail
            DAAdapter = New OleDb.OleDbDataAdapter(sSQL, AccessConn)
            DAAdapter.Fill(RSData, "Advance")

            'Load Customer List
            LoadCustomerList(RSData)

            ' Rows exist only if the schedule has advances, after the optional selection;
            ' otherwise no viewer is created.
            If RSData.Tables("Advance").Rows.Count > 0 Then
                rptviewer = New frmReportView
                rptviewer.RptViewer.Reset()
                rptviewer.RptViewer.LocalReport.ReportPath = gReportPath & "\rptAdvance.rdlc"
                rptviewer.RptViewer.ProcessingMode = ProcessingMode.Local
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_SceduleMaster", RSData.Tables("ScedulerMaster")))
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_Advance", RSData.Tables("Advance")))
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_CustomerList", RSData.Tables("CustomerList")))

                rptviewer.RptViewer.RefreshReport()
                rptviewer.RptViewer.ZoomMode = ZoomMode.Percent
                rptviewer.RptViewer.ZoomPercent = 110
                rptviewer.Text = "TripTotal - Advance Details"
                If pMode = "Print" Then
                    rptviewer.ShowDialog(mfrm)
                Else
                    rptviewer.ShowDialog(mfrm)
                End If
                rptviewer.Dispose()
                RSData.Dispose()
            Else
                MsgBox("Report cannot be displayed as no records exist.")
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub GenerateExchangeReport(ByVal pSelect As String, ByVal pMode As String)
        Dim RSData As New DataSet
        Dim RptSource As ReportDataSource
        Dim rptviewer As frmReportView
        Dim sSQL As String

        Try
            'Load Scheduler Master
            sSQL = "select Sch_Id, Sch_Name, Format(Sch_from,'" & My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_from, Format(Sch_To,'" & My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_To, Emp_CompName, Emp_Name, Emp_Code, Sch_Narration,Curr_Name from (SchedulerMaster A  inner join EmployeeMaster B on A.Sch_EmpId=B.Emp_Id) inner join  CurrencyMaster C on A.Sch_BCurrId=C.Curr_id where Sch_Id=" & lngRecordId
            ' Header data again, under the table name the exchange RDLC expects.
            DAAdapter = New System.Data.OleDb.OleDbDataAdapter(sSQL, AccessConn)
            DAAdapter.Fill(RSData, "ScedulerMaster")

            ' The rate is the destination amount over the source amount, rounded to four places
            ' and formatted as text. For example, 100 in the source currency exchanged for 8350
            ' gives 83.5000. Both currency names come from CurrencyMaster joined twice under the
            ' aliases CF and CT.
            sSQL = "SELECT Format(A.Ex_Date,'" & My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Ex_Date, CF.Curr_Name as SCurrName, A.Ex_SAmt, CT.Curr_Name as DCurrName, A.Ex_DAmt,format(round(A.Ex_DAmt/A.Ex_SAmt,4),'#,#0.0000') as Ex_Rate, A.Ex_Remarks" & _
 " FROM (CurrExchangeDetail AS A INNER JOIN CurrencyMaster AS CF ON A.Ex_SCurrId = CF.Curr_Id) " & _
 " INNER JOIN CurrencyMaster AS CT ON A.Ex_DCurrId = CT.Curr_Id where Ex_schId=" & lngRecordId
            If pSelect <> "" Then
                sSQL += " and Ex_Id in(" & SafeIdList(pSelect) & ")"
            End If
            sSQL += " order by a.Ex_Date,A.Ex_Id"

            'Load Exchange Detail
            DAAdapter = New OleDb.OleDbDataAdapter(sSQL, AccessConn)
            DAAdapter.Fill(RSData, "ExchangeDetail")

            'Load Customer List
            LoadCustomerList(RSData)


            ' The exchange report opens only when at least one exchange row survives the selection
            ' filter.
            If RSData.Tables("ExchangeDetail").Rows.Count > 0 Then
                rptviewer = New frmReportView
                rptviewer.RptViewer.Reset()
                rptviewer.RptViewer.ProcessingMode = ProcessingMode.Local
                rptviewer.RptViewer.LocalReport.ReportPath = gReportPath & "\rptExchange.rdlc"
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_SceduleMaster", RSData.Tables("ScedulerMaster")))
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_ExchangeDetail", RSData.Tables("ExchangeDetail")))
                rptviewer.RptViewer.LocalReport.DataSources.Add(New ReportDataSource("DataDataSet_CustomerList", RSData.Tables("CustomerList")))

                rptviewer.RptViewer.RefreshReport()
                rptviewer.RptViewer.ZoomMode = ZoomMode.Percent
                rptviewer.RptViewer.ZoomPercent = 110
                rptviewer.Text = "TripTotal - Exchange Details"

                If pMode = "Print" Then
                    rptviewer.ShowDialog(mfrm)
                Else
                    rptviewer.ShowDialog(mfrm)
                End If
                rptviewer.Dispose()
                RSData.Dispose()
            Else
                MsgBox("Report cannot be displayed as no records exist.")
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    'Keeps only the characters of a comma separated list of record ids
    Private Function SafeIdList(ByVal pList As String) As String
        ' Keeps only digits, commas, spaces and hyphens, so "12, 15;x" becomes "12, 15". Nothing
        ' is returned for Nothing, and the order of the kept characters is unchanged. The callers
        ' test for an empty selection before calling, so the result goes into an IN clause only
        ' when a selection was given.
        Dim sResult As String = ""
        If pList Is Nothing Then
            Return sResult
        End If
        For Each ch As Char In pList
            If Char.IsDigit(ch) OrElse ch = ","c OrElse ch = " "c OrElse ch = "-"c Then
                sResult &= ch
            End If
        Next
        Return sResult
    End Function

End Class
