' Builds and shows the trip reports (flights, hotels, appointments, visits and balance summary)
' for the scheduler record whose id is held in lngRecordId. Each report method builds Access SQL
' by concatenation and runs it through the shared DAAdapter and AccessConn into a local DataSet.
' Except for the visit report, each method first loads a trip header row and a one-row customer
' table from LoadCustomerList. The tables are then bound by name to the data sources of an RDLC
' file under gReportPath and shown in a modal frmReportView owned by mfrm. Dates are formatted
' inside the SQL using the application culture's short patterns, so the reports receive text
' rather than date values.
Imports System.Data
Imports System.Math
Imports System.Security.Cryptography
Imports DriveInfoExApplication
Imports System.Text
Imports ADOX
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms
Partial Public Class clsScheduler

#Region "Flight Report"
    ''' <summary>
    ''' Shows the flight legs of the current trip. A non-empty pSelect restricts the legs to the
    ''' SchF_Id values it lists, and an empty one means all legs. pMode "Print" and any other value
    ''' lead to the same modal viewer.
    ''' </summary>
    Private Sub GenerateFlightReport(ByVal pSelect As String, ByVal pMode As String)
        Dim ds As New DataSet
        Dim frm As frmReportView
        Dim sqlstr As String

        Try
            ' Header query shared by most reports. lngRecordId is concatenated as a number, so it
            ' must be set before the call. Both joins are inner, so a trip whose employee or base
            ' currency is missing yields no header row. The culture's short date pattern is
            ' embedded in Access's Format call, so Sch_from and Sch_To arrive already formatted as
            ' strings.
            sqlstr = "select Sch_Id, Sch_Name, Format(Sch_from,'" & _
                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_from, Format(Sch_To,'" & _
                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_To, " & _
                     "Emp_CompName, Emp_Name, Emp_Code, Sch_Narration,Curr_Name " & _
                     "from (SchedulerMaster A  inner join EmployeeMaster B on A.Sch_EmpId=B.Emp_Id) inner join  " & _
                     "CurrencyMaster C on A.Sch_BCurrId=C.Curr_id " & _
                     "where Sch_Id=" & lngRecordId
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            ' The table name "ScedulerMaster" must match exactly the name used when binding below,
            ' or ds.Tables returns Nothing for it.
            DAAdapter.Fill(ds, "ScedulerMaster")

            ' Origin, destination and airline are inner joins, so a leg missing any of those
            ' parameter ids is dropped from the report. DOM and POM are left joins and come back
            ' null when unset. Access needs each additional join wrapped in its own parentheses,
            ' hence the nesting.
            sqlstr = "SELECT FlightDetail.SchF_Id, Origin.Prm_Name as Origin, Destination.Prm_Name as Destination, " & _
                    "AirLine.Prm_Name as AirLine, FlightDetail.SchF_PNRNo, FlightDetail.SchF_FlightNo, " & _
                    "FlightDetail.SchF_SeatNo, Format(FlightDetail.SchF_Arrival,'" & _
                    My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                    My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString & "') as SchF_Arrival, Format(FlightDetail.SchF_Departure,'" & _
                    My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                    My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString & "') as SchF_Departure, " & _
                    "DOM.Prm_Name as DOM, POM.Prm_Name as POM " & _
                    "FROM ((((FlightDetail INNER JOIN ParameterMaster AS Origin ON FlightDetail.SchF_FromId = " & _
                    "Origin.Prm_Id) INNER JOIN ParameterMaster AS Destination ON FlightDetail.SchF_ToId = " & _
                    "Destination.Prm_Id) " & _
                    " INNER JOIN ParameterMaster AS AirLine ON FlightDetail.SchF_AirlineId = " & _
                    "AirLine.Prm_Id) " & _
                    " LEFT JOIN ParameterMaster AS DOM ON FlightDetail.SchF_DOMId = DOM.Prm_Id) " & _
                    " LEFT JOIN ParameterMaster AS POM ON FlightDetail.SchF_POMId = POM.Prm_Id " & _
                    " where SchF_schId=" & lngRecordId
            If pSelect <> "" Then
                ' The result of SafeIdList is placed directly inside IN(...), so it has to yield a
                ' comma-separated list of numeric ids.
                sqlstr = sqlstr & " and SchF_Id in(" & SafeIdList(pSelect) & ")"
            End If
            ' Legs are ordered by departure, then arrival, with SchF_Id as the final tie-breaker
            ' so equal times keep a stable order.
            sqlstr = sqlstr & " order by SchF_Departure,SchF_Arrival,SchF_Id"

            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(ds, "FlightDetail")

            ' Adds the CustomerList table to the same DataSet. That method swallows its own
            ' errors, so a failure there only shows up later when the table is bound.
            LoadCustomerList(ds)

            ' Only the detail table decides whether a report opens: a trip with a header but no
            ' legs gets the message box instead.
            If ds.Tables("FlightDetail").Rows.Count > 0 Then
                frm = New frmReportView
                ' Reset clears any earlier report definition and data sources before local
                ' processing mode and the report path are set.
                frm.RptViewer.Reset()
                frm.RptViewer.ProcessingMode = ProcessingMode.Local
                ' gReportPath is treated as a folder, and the RDLC file name is appended after a
                ' backslash.
                frm.RptViewer.LocalReport.ReportPath = gReportPath & "\rptFlightDetail.rdlc"
                ' The first argument must match a dataset name declared inside the RDLC. The
                ' header table is published as "DataDataSet_SceduleMaster", spelled differently
                ' from the DataSet table name.
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_SceduleMaster", ds.Tables("ScedulerMaster")))
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_FlightDetail", ds.Tables("FlightDetail")))
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_CustomerList", ds.Tables("CustomerList")))

                ' Rendering is requested only after all three data sources are attached; zoom and
                ' caption are set afterwards.
                frm.RptViewer.RefreshReport()
                frm.RptViewer.ZoomMode = ZoomMode.Percent
                frm.RptViewer.ZoomPercent = 110
                frm.Text = "TripTotal - Flight Details"
                ' Both branches open the same modal dialog over mfrm, so pMode currently makes no
                ' difference to the outcome.
                If pMode = "Print" Then
                    frm.ShowDialog(mfrm)
                Else
                    frm.ShowDialog(mfrm)
                End If
                ' ShowDialog blocks until the viewer closes, so disposal happens after the user is
                ' done. ds is disposed only on this path.
                frm.Dispose()
                ds.Dispose()
            Else
                MsgBox("Report cannot be displayed as no records exist.")
            End If
        Catch ex As Exception
            ' Any failure in a query, a fill or the viewer setup ends here as a warning, and
            ' nothing is rethrown to the caller.
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
#End Region

#Region "Hotel Report"
    ''' <summary>
    ''' Same flow as the flight report, applied to hotel stays. A non-empty pSelect limits the stays
    ''' to the SchH_Id values it lists.
    ''' </summary>
    Private Sub GenerateHotelReport(ByVal pSelect As String, ByVal pMode As String)
        Dim ds As New DataSet
        Dim frm As frmReportView
        Dim sqlstr As String

        Try
            sqlstr = "select Sch_Id, Sch_Name, Format(Sch_from,'" & _
                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_from, Format(Sch_To,'" & _
                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_To, " & _
                     "Emp_CompName, Emp_Name, Emp_Code, Sch_Narration,Curr_Name " & _
                     "from (SchedulerMaster A  inner join EmployeeMaster B on A.Sch_EmpId=B.Emp_Id) inner join  " & _
                     "CurrencyMaster C on A.Sch_BCurrId=C.Curr_id " & _
                     "where Sch_Id=" & lngRecordId
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(ds, "ScedulerMaster")

            ' Hotel name is an inner join, so a stay with an unknown hotel id is dropped, while
            ' room type is a left join. Check-in and check-out are formatted as dates without
            ' times. SchH_Rate is passed as stored.
            sqlstr = "SELECT HotelDetail.SchH_Id, Hotel.Prm_Name as HotelName, " & _
                    "HotelDetail.SchH_Address, HotelDetail.SchH_TelNo, HotelDetail.SchH_CommId,  " & _
                    "Format(HotelDetail.SchH_CheckIn,'" & _
                    My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as SchH_CheckIn, Format(HotelDetail.SchH_CheckOut,'" & _
                    My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as SchH_CheckOut, " & _
                    "HotelDetail.SchH_Rate, RT.Prm_Name as RoomType" & _
                    " FROM (HotelDetail inner join ParameterMaster AS Hotel on HotelDetail.SchH_HotelId=Hotel.Prm_id) " & _
                    " left join ParameterMaster AS RT on HotelDetail.SchH_RTypeId=RT.Prm_id Where SchH_SchId=" & lngRecordId
            If pSelect <> "" Then
                sqlstr = sqlstr & " and SchH_Id in(" & SafeIdList(pSelect) & ")"
            End If
            ' Stays are ordered by check-in, then check-out, then id.
            sqlstr = sqlstr & " order by SchH_CheckIn,SchH_CheckOut,SchH_Id"
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(ds, "HotelDetail")

            LoadCustomerList(ds)

            ' Only hotel rows decide whether the viewer opens.
            If ds.Tables("HotelDetail").Rows.Count > 0 Then
                frm = New frmReportView
                frm.RptViewer.Reset()
                frm.RptViewer.ProcessingMode = ProcessingMode.Local
                frm.RptViewer.LocalReport.ReportPath = gReportPath & "\rptHotelDetail.rdlc"
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_SceduleMaster", ds.Tables("ScedulerMaster")))
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_HotelDetail", ds.Tables("HotelDetail")))
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_CustomerList", ds.Tables("CustomerList")))
                frm.RptViewer.RefreshReport()
                frm.RptViewer.ZoomMode = ZoomMode.Percent
                frm.RptViewer.ZoomPercent = 110
                frm.Text = "TripTotal - Hotel Details"
                If pMode = "Print" Then
                    frm.ShowDialog(mfrm)
                Else
                    frm.ShowDialog(mfrm)
                End If
                frm.Dispose()
                ds.Dispose()
            Else
                MsgBox("Report cannot be displayed as no records exist.")
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
#End Region

#Region "Appointment Report"
    ''' <summary>
    ''' Same flow as the flight report, applied to appointments. A non-empty pSelect limits them to
    ''' the SchA_Id values it lists.
    ''' </summary>
    Private Sub GenerateAppointmentReport(ByVal pSelect As String, ByVal pMode As String)
        Dim ds As New DataSet
        Dim frm As frmReportView
        Dim sqlstr As String

        Try
            sqlstr = "select Sch_Id, Sch_Name, Format(Sch_from,'" & _
                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_from, Format(Sch_To,'" & _
                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_To, " & _
                     "Emp_CompName, Emp_Name, Emp_Code, Sch_Narration,Curr_Name " & _
                     "from (SchedulerMaster A  inner join EmployeeMaster B on A.Sch_EmpId=B.Emp_Id) inner join  " & _
                     "CurrencyMaster C on A.Sch_BCurrId=C.Curr_id " & _
                     "where Sch_Id=" & lngRecordId
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(ds, "ScedulerMaster")

            ' Location is an inner join; meeting-with and company are left joins that may be null.
            ' SchA_Id is used for filtering and ordering but is not among the selected columns.
            ' The appointment date is formatted with both the date and time patterns.
            sqlstr = "SELECT LOC.Prm_Name as Location, Format(AppointmentDetail.SchA_Date,'" & _
                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                     My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString & "') as SchA_Date, " & _
                    "MW.Prm_Name as  MeetingWith, AppointmentDetail.SchA_PTelNo1, AppointmentDetail.SchA_PTelNo2, " & _
                    "COMP.Prm_Name as CompanyName,  AppointmentDetail.SchA_Comment" & _
                    " FROM ((AppointmentDetail INNER JOIN ParameterMaster AS LOC ON AppointmentDetail.SchA_LocationId = LOC.Prm_Id)" & _
                    " LEFT JOIN ParameterMaster AS MW ON AppointmentDetail.SchA_MwithId = MW.Prm_Id)" & _
                    " LEFT JOIN ParameterMaster AS [COMP]  ON AppointmentDetail.SchA_CompNameId = COMP.Prm_Id " & _
                    " Where SchA_schId=" & lngRecordId

            If pSelect <> "" Then
                sqlstr = sqlstr & " and SchA_Id in(" & SafeIdList(pSelect) & ")"
            End If
            ' Appointments are ordered by their date and time, then by id.
            sqlstr = sqlstr & " order by SchA_Date,SchA_Id"

            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(ds, "AppointmentDetail")

            LoadCustomerList(ds)

            If ds.Tables("AppointmentDetail").Rows.Count > 0 Then
                frm = New frmReportView
                frm.RptViewer.Reset()
                frm.RptViewer.ProcessingMode = ProcessingMode.Local
                frm.RptViewer.LocalReport.ReportPath = gReportPath & "\rptAppointmentDetail.rdlc"
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_SceduleMaster", ds.Tables("ScedulerMaster")))
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_AppointmentDetail", ds.Tables("AppointmentDetail")))
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_CustomerList", ds.Tables("CustomerList")))

                frm.RptViewer.RefreshReport()
                frm.RptViewer.ZoomMode = ZoomMode.Percent
                frm.RptViewer.ZoomPercent = 110
                frm.Text = "TripTotal - Appointment Details"
                If pMode = "Print" Then
                    frm.ShowDialog(mfrm)
                Else
                    frm.ShowDialog(mfrm)
                End If
                frm.Dispose()
                ds.Dispose()
            Else
                MsgBox("Report cannot be displayed as no records exist.")
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
#End Region

#Region "Visit Report"
    ''' <summary>
    ''' Differs from the other detail reports: no trip header and no customer list are loaded. The
    ''' employee name comes from the main form's employee combo box instead of the database, and
    ''' only one data source is bound.
    ''' </summary>
    Private Sub GenerateVisitReport(ByVal pSelect As String, ByVal pMode As String)
        Dim ds As New DataSet
        Dim aryReportParams(0) As Microsoft.Reporting.WinForms.ReportParameter
        Dim frm As frmReportView
        Dim sqlstr As String

        Try
            ' The combo box text is embedded as a string literal with single quotes doubled, so a
            ' name such as O'Neil still forms a valid Access literal. Every row carries the same
            ' EmpName. Both joins are left joins, so visits without a location or customer still
            ' appear.
            sqlstr = "SELECT A.SchV_Id, A.SchV_SchId, L.Prm_Name as Location, Format(A.SchV_Date,'" & _
                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                     My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString & "') as SchV_Date, " & _
                     "C.Prm_Name as  Company," & _
                     "A.SchV_CustPresent, A.SchV_Agent, A.SchV_AgentPresent, A.SchV_Subject, A.SchV_Synopsis, " & _
                     "A.SchV_Conclusion, A.SchV_Action, A.SchV_Recommendation,'" & Replace(CStr(mfrm.CmbEmployee.text), "'", "''") & "' as EmpName " & _
                      " FROM (VisitReport A LEFT JOIN ParameterMaster L ON A.SchV_LocationId = L.Prm_Id) " & _
                      " LEFT JOIN ParameterMaster AS C ON A.SchV_CustomerId = C.Prm_Id " & _
                      " where SchV_schId=" & lngRecordId

            If pSelect <> "" Then
                sqlstr = sqlstr & " and SchV_Id in(" & SafeIdList(pSelect) & ")"
            End If
            ' Visits are ordered by their date and time, then by id.
            sqlstr = sqlstr & " order by SchV_Date,SchV_Id"
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(ds, "VisitReport")

            ' Only visit rows decide whether the viewer opens.
            If ds.Tables("VisitReport").Rows.Count > 0 Then
                frm = New frmReportView
                frm.RptViewer.Reset()
                frm.RptViewer.ProcessingMode = ProcessingMode.Local
                frm.RptViewer.LocalReport.ReportPath = gReportPath & "\rptVReport.rdlc"
                ' The report receives only this one data source.
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_VisitReport", ds.Tables("VisitReport")))

                frm.RptViewer.RefreshReport()
                frm.RptViewer.ZoomMode = ZoomMode.Percent
                frm.RptViewer.ZoomPercent = 110
                frm.Text = "TripTotal - Visit Report"
                If pMode = "Print" Then
                    frm.ShowDialog(mfrm)
                Else
                    frm.ShowDialog(mfrm)
                End If
                frm.Dispose()
                ds.Dispose()
            Else
                MsgBox("Report cannot be displayed as no records exist.")
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
#End Region

#Region "Balance Summary Report"
    ''' <summary>
    ''' Shows the money position of the whole trip, so it takes no selection list. Receipts and
    ''' payments, both sides of each currency exchange, and expenses are combined into signed rows
    ''' per currency, plus a separate table of non-cash expenses.
    ''' </summary>
    Private Sub GenerateBalanceSummaryReport(ByVal pMode As String)
        Dim ds As New DataSet
        Dim aryReportParams(0) As Microsoft.Reporting.WinForms.ReportParameter
        Dim frm As frmReportView
        Dim sqlstr As String

        Try
            sqlstr = "select Sch_Id, Sch_Name, Format(Sch_from,'" & _
                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_from, Format(Sch_To,'" & _
                     My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & "') as Sch_To, " & _
                     "Emp_CompName, Emp_Name, Emp_Code, Sch_Narration,Curr_Name " & _
                     "from (SchedulerMaster A  inner join EmployeeMaster B on A.Sch_EmpId=B.Emp_Id) inner join  " & _
                     "CurrencyMaster C on A.Sch_BCurrId=C.Curr_id " & _
                     "where Sch_Id=" & lngRecordId
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(ds, "ScedulerMaster")
            ' The customer list only adds its own table, so loading it before the balance queries
            ' does not affect them.
            LoadCustomerList(ds)
            ' RecType 1: receipts and payments summed per payment-mode name and currency. RP_SchId
            ' is a constant 0 because a grouped row has no single id. The first SELECT names the
            ' union's columns, so later branches' ids land in RP_SchId and their amounts in
            ' RP_Amount.
            sqlstr = "SELECT 1 as RecType,0 as RP_SchId,'CASH' AS Payment_Mode,B.Prm_Name AS TransType, CurrencyMaster.Curr_Name, sum(A.RP_Amount) as RP_Amount " & _
                    " FROM (RecPayDetail AS A INNER JOIN ParameterMaster AS B ON A.RP_ModePrmId = B.Prm_Id) INNER JOIN CurrencyMaster ON A.RP_CurrId = CurrencyMaster.Curr_Id " & _
                    " where RP_schId=" & lngRecordId & " Group by B.Prm_Name, CurrencyMaster.Curr_Name "

            ' UNION rather than UNION ALL removes duplicate rows. Each branch carries its own
            ' RecType, and branches 2 to 4 also carry a row id, which keeps separate rows
            ' distinct.
            sqlstr = sqlstr & " UNION "

            ' RecType 2 is the outgoing side of an exchange, negated in the source currency, and
            ' RecType 3 is the incoming side in the destination currency. For example, exchanging
            ' 100 of one currency for 90 of another yields -100 and +90, so each currency's total
            ' reflects its own side.
            sqlstr = sqlstr & "SELECT 2 as RecType,A.Ex_Id,'CASH' AS Payment_Mode, 'Exchange' AS TransType, C.Curr_Name, 0-A.Ex_SAmt " & _
                     "FROM CurrExchangeDetail AS A INNER JOIN CurrencyMaster C ON A.Ex_SCurrId = C.Curr_Id " & _
                     " where Ex_schId=" & lngRecordId

            sqlstr = sqlstr & " UNION "

            sqlstr = sqlstr & "SELECT 3 as RecType,A.Ex_Id,'CASH' AS Payment_Mode, 'Exchange' AS TransType, C.Curr_Name, A.Ex_DAmt " & _
                     "FROM CurrExchangeDetail AS A INNER JOIN CurrencyMaster C ON A.Ex_DCurrId = C.Curr_Id " & _
                     " where Ex_schId=" & lngRecordId

            sqlstr = sqlstr & " UNION "

            ' RecType 4: expenses as negative amounts. Their Payment_Mode is the upper-cased
            ' parameter name, unlike the literal 'CASH' used by the other branches.
            sqlstr = sqlstr & "SELECT 4 as RecType,A.ExpD_id,ucase(B.Prm_Name) AS Payment_Mode, " & _
                     "'Expense' AS TransType, C.Curr_Name, 0-A.ExpD_Amount " & _
                     "FROM (ExpenceDetail AS A INNER JOIN ParameterMaster AS B ON A.ExpD_PMPrmId = B.Prm_Id) INNER JOIN CurrencyMaster C ON A.ExpD_CurrId = C.Curr_Id " & _
                     " where ExpD_schId=" & lngRecordId


            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(ds, "BalanceSummary")

            ' Credit table: expenses whose payment-mode parameter id is not 7, negated and given
            ' C-prefixed column names so the report can keep them apart from the union above.
            sqlstr = "SELECT A.ExpD_id as CRP_SchId, " & _
                     "'Expense' AS CTransType, C.Curr_Name as CCurr_Name,0-A.ExpD_Amount as CRP_Amount " & _
                     "FROM ExpenceDetail AS A INNER JOIN CurrencyMaster C ON A.ExpD_CurrId = C.Curr_Id " & _
                     " where ExpD_PMPrmId<>7 and ExpD_schId=" & lngRecordId
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(ds, "BalanceSummaryCredit")

            ' The viewer opens if either money table has rows; a header row alone is not enough.
            If ds.Tables("BalanceSummary").Rows.Count > 0 Or ds.Tables("BalanceSummaryCredit").Rows.Count > 0 Then
                frm = New frmReportView
                frm.RptViewer.Reset()
                frm.RptViewer.ProcessingMode = ProcessingMode.Local
                frm.RptViewer.LocalReport.ReportPath = gReportPath & "\rptBSummary.rdlc"
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_SceduleMaster", ds.Tables("ScedulerMaster")))
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_CustomerList", ds.Tables("CustomerList")))
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_BalanceSummary", ds.Tables("BalanceSummary")))
                frm.RptViewer.LocalReport.DataSources.Add(New  _
                                   Microsoft.Reporting.WinForms.ReportDataSource( _
                                           "DataDataSet_BalanceSummaryCredit", ds.Tables("BalanceSummaryCredit")))

                frm.RptViewer.RefreshReport()
                frm.RptViewer.ZoomMode = ZoomMode.Percent
                frm.RptViewer.ZoomPercent = 110
                frm.Text = "TripTotal - Balance Summary"

                If pMode = "Print" Then
                    frm.ShowDialog(mfrm)
                Else
                    frm.ShowDialog(mfrm)
                End If
                frm.Dispose()
                ds.Dispose()
            Else
                MsgBox("Report cannot be displayed as no records exist.")
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the one-row "CustomerList" table in the given DataSet, with six string columns
    ''' holding the trip's first six customer names. This lets a report print the names in fixed
    ''' fields. Exceptions are swallowed, so the caller carries on whether or not the table was
    ''' added.
    ''' </summary>
    Private Sub LoadCustomerList(ByVal DsReport As DataSet)
        Dim DtTmp As DataTable = Nothing
        Dim sqlstr As String
        Dim strData(5) As String
        Try
            DtTmp = New DataTable
            ' Names are read in whatever order Access returns them, since no ORDER BY is given.
            sqlstr = "Select ScC_CustName,ScC_Id FROM CustomerList where ScC_SchId=" & lngRecordId
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(DtTmp)
            ' This query supplies the schema. Six aliased copies of the name column give the table
            ' six columns, and the ScC_SchId=0 filter aims at returning no data.
            sqlstr = "Select ScC_CustName as ScC_CustName1,ScC_CustName as ScC_CustName2,ScC_CustName as ScC_CustName3,ScC_CustName as ScC_CustName4,ScC_CustName as ScC_CustName5,ScC_CustName as ScC_CustName6 FROM CustomerList where ScC_SchId=0"
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            DAAdapter.Fill(DsReport, "CustomerList")
            ' Any rows that were stored under trip id 0 are removed, so only the row built below
            ' remains.
            DsReport.Tables("CustomerList").Rows.Clear()

            ' Copies names into slots 0 to 5. The loop exits after slot 5 is filled, so a seventh
            ' name onward is ignored. With three customers, slots 3 to 5 stay Nothing and become
            ' nulls in the added row.
            For x As Integer = 0 To DtTmp.Rows.Count - 1
                ' Concatenating with "" turns a DBNull name into an empty string instead of
                ' throwing.
                strData(x) = DtTmp.Rows(x).Item("ScC_CustName") & ""
                If x >= 5 Then Exit For
            Next
            ' Exactly one row is always added, even when the trip has no customers, so the
            ' report's customer table is never empty.
            DsReport.Tables("CustomerList").Rows.Add(strData)
            ' Marks the new row as unchanged rather than added.
            DsReport.Tables("CustomerList").Rows(0).AcceptChanges()
            DtTmp.Dispose()
            ' This disposes the shared adapter. Each caller assigns a new adapter before its next
            ' fill.
            DAAdapter.Dispose()
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
