' FillComboBox reads lookup lists from the database over AccessConn and loads them into combo
' boxes and DataGridView combo columns on mfrm through LoadComboBox, handing each call an array
' that goes with that list. Each list follows the same steps: build a query, fill a DataTable with
' an OleDbDataAdapter, load one or more controls, then dispose the table. An empty pGroupName
' reloads every list, while a group name reloads only the blocks whose test it matches.
' mfrm.blnexecute is held True for the whole run and put back in Finally, even after an error. The
' payment-mode and currency blocks also build the arrays Arriscoh and ArrCurrRate, and any
' exception ends the run quietly.
Imports System.Data.OleDb

Partial Public Class clsScheduler

    ''' <summary>
    ''' pGroupName is compared as an exact string, and several groups accept two spellings, such as
    ''' "PLACE" and "Place". The schedule-name list at the end is reloaded only when pGroupName is
    ''' empty, so no group name refreshes it on its own.
    ''' </summary>
    Public Sub FillComboBox(Optional ByVal pGroupName As String = "")
        Dim cmd As OleDbDataAdapter = Nothing
        Dim dtab As DataTable = Nothing
        Dim lnQry As String
        ' The flag's earlier value is saved here so that Finally restores what the caller had set
        ' rather than forcing False, which keeps the flag right when this method runs during other
        ' work that has already set it.
        Dim lblnExecute As Boolean = mfrm.blnexecute
        Try
            mfrm.blnexecute = True
            ' With Or, both comparisons are always evaluated, which does no harm here because each
            ' one is a plain string test.
            If pGroupName = "" Or pGroupName = "Employee" Then
                lnQry = "select Emp_Id,Emp_Name from EmployeeMaster order by Emp_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                LoadComboBox(mfrm.CmbEmployee, dtab, ArrEmpId, True)
                dtab.Dispose()
            End If
            If pGroupName = "" Or pGroupName = "Payment Mode" Then
                lnQry = "select Prm_Id,Prm_Name,Prm_Description from (ParameterMaster A inner join  " _
                    & "ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='PAYMODE' Order By Prm_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                ' The payment-mode query also returns Prm_Description, which only the loop below
                ' reads.
                LoadComboBox(mfrm.dgvExpense.columns("dgvColPymtMode"), dtab, ArrPymtMode, True, True)
                If dtab.Rows.Count > 0 Then
                    ' The array gets indices 0 to Rows.Count+1 and is filled from index 1, so
                    ' index 0 keeps its default of 0. For example, 3 rows give indices 0 to 4,
                    ' with values at 1, 2 and 3. With zero rows there is no ReDim, so the array
                    ' keeps whatever it held before.
                    ReDim Arriscoh(dtab.Rows.Count + 1)
                    For ln As Integer = 0 To dtab.Rows.Count - 1
                        ' Appending "" turns a DBNull into an empty string before Val runs, so a
                        ' missing or non-numeric description is stored as 0 and does not throw.
                        Arriscoh(ln + 1) = Val(dtab.Rows(ln).Item("Prm_Description") & "")
                    Next
                End If
                dtab.Dispose()
            End If
            If pGroupName = "" Or pGroupName = "Expense Category" Then
                lnQry = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  " _
                    & "ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='EXPCTG' Order By Prm_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                LoadComboBox(mfrm.dgvExpense.columns("dgvColCategory"), dtab, ArrExpCtg, True, True)
                dtab.Dispose()
            End If

            If pGroupName = "" Or pGroupName = "TRANSMODE" Or pGroupName = "Transaction Mode" Then
                lnQry = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  " _
                    & "ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='TRANSMODE' Order By Prm_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                LoadComboBox(mfrm.dgvAdvance.columns("dgvColMode"), dtab, ArrTransMode, True, True)
                dtab.Dispose()
            End If

            If pGroupName = "" Or pGroupName = "PLACE" Or pGroupName = "Place" Then
                lnQry = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  " _
                    & "ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='PLACE' Order By Prm_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                ' One table feeds four columns. The From column and the appointment and
                ' visit-report location columns share ArrLocation, while the To column uses
                ' ArrLocTo.
                LoadComboBox(mfrm.dgvFlight.columns("dgvColFrom"), dtab, ArrLocation, True, True)
                LoadComboBox(mfrm.dgvFlight.columns("dgvColTo"), dtab, ArrLocTo, True, True)
                LoadComboBox(mfrm.dgvAppointment.columns("dgvColLocation"), dtab, ArrLocation, True, True)
                LoadComboBox(mfrm.dgvVReport.columns("dgvColLocation"), dtab, ArrLocation, True, True)
                dtab.Dispose()
            End If

            If pGroupName = "" Or pGroupName = "AIRLINE" Or pGroupName = "Air Line" Then
                lnQry = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  " _
                    & "ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='AIRLINE' Order By Prm_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                LoadComboBox(mfrm.dgvFlight.columns("dgvColAirLine"), dtab, ArrAirline, True, True)
                dtab.Dispose()
            End If

            If pGroupName = "" Or pGroupName = "Mode of Pick Up" Then
                lnQry = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  " _
                    & "ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='PUPMODE' Order By Prm_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                ' The DOM and PUM columns are both loaded from the PUPMODE list into the same
                ' ArrPUM array.
                LoadComboBox(mfrm.dgvFlight.columns("dgvColDOM"), dtab, ArrPUM, True, True)
                LoadComboBox(mfrm.dgvFlight.columns("dgvColPUM"), dtab, ArrPUM, True, True)
                dtab.Dispose()
            End If

            If pGroupName = "" Or pGroupName = "HOTEL" Or pGroupName = "Hotel" Then
                lnQry = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  " _
                    & "ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='HOTEL' Order By Prm_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                LoadComboBox(mfrm.dgvHotel.columns("dgvColName"), dtab, ArrHotel, True, True)
                dtab.Dispose()
            End If

            If pGroupName = "" Or pGroupName = "ROOMTYPE" Or pGroupName = "Room Type" Then
                lnQry = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  " _
                    & "ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='ROOMTYPE' Order By Prm_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                LoadComboBox(mfrm.dgvHotel.columns("dgvColRoomType"), dtab, arrRoomType, True, True)
                dtab.Dispose()
            End If

            If pGroupName = "" Or pGroupName = "Currency" Then
                lnQry = "select Curr_Id,Curr_Name,Curr_Rate from CurrencyMaster Order By Curr_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                LoadComboBox(mfrm.CmbBaseCurrency, dtab, ArrCurrency, True, True)
                ' This line runs after LoadComboBox so that ArrCurrency is filled before it is
                ' searched. When nothing or index 0 is selected, it picks the position of
                ' gDefltCurrId. If that id is absent, Array.IndexOf returns -1, and setting -1
                ' clears the selection.
                If mfrm.CmbBaseCurrency.SelectedIndex <= 0 Then mfrm.CmbBaseCurrency.SelectedIndex = Array.IndexOf(ArrCurrency, gDefltCurrId)
                LoadComboBox(mfrm.dgvExpense.columns("dgvColCurrency"), dtab, ArrCurrency, True, True)
                LoadComboBox(mfrm.dgvAdvance.columns("dgvColCurrency"), dtab, ArrCurrency, True, True)
                LoadComboBox(mfrm.dgvExchange.columns("dgvColExFrom"), dtab, ArrCurrency, True, True)
                LoadComboBox(mfrm.dgvExchange.columns("dgvColExTo"), dtab, ArrCurrency, True, True)
                ' Only dgvExpense's existing currency cells are refreshed against the new list.
                ' The advance and exchange grids get new column lists but no cell refresh.
                RefreshComboCells(mfrm.dgvExpense, "dgvColCurrency", ArrCurrency)
                If dtab.Rows.Count > 0 Then
                    ' This uses the same layout as Arriscoh: rates sit at indices 1 to Rows.Count,
                    ' so they line up with the positions that the loop uses.
                    ReDim ArrCurrRate(dtab.Rows.Count + 1)
                    For ln As Integer = 0 To dtab.Rows.Count - 1
                        ' Unlike Val above, CDbl throws on a DBNull or non-numeric rate. That
                        ' sends control to Catch and skips the Personnel, Others and schedule
                        ' blocks.
                        ArrCurrRate(ln + 1) = CDbl(dtab.Rows(ln).Item("Curr_Rate"))
                    Next
                End If
                dtab.Dispose()
            End If

            If pGroupName = "" Or pGroupName = "Personnel" Then
                lnQry = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  " _
                    & "ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='PERSONNEL' Order By Prm_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                LoadComboBox(mfrm.dgvAppointment.columns("dgvColMeetingWith"), dtab, ArrMeetingWith, True, True)
                dtab.Dispose()
            End If

            If pGroupName = "" Or pGroupName = "Others" Then
                lnQry = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  " _
                    & "ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='OTHERS' Order By Prm_Name"
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                LoadComboBox(mfrm.dgvAppointment.columns("dgvColCompany"), dtab, Arrcompany, True, True)
                LoadComboBox(mfrm.dgvVReport.columns("dgvColCompany"), dtab, Arrcompany, True, True)
                dtab.Dispose()
            End If

            If pGroupName = "" Then
                lnQry = "select Sch_Name from SchedulerMaster order by Sch_Name "
                cmd = New OleDbDataAdapter(lnQry, AccessConn)
                dtab = New DataTable
                cmd.Fill(dtab)
                cmd.Dispose()
                ' The schedule list is loaded without the two extra Boolean arguments that every
                ' other list except the employee list passes.
                LoadComboBox(mfrm.CmbSchNo, dtab, arrScheduleNo)
                dtab.Dispose()
            End If

        Catch ex As Exception
            ' The Catch disposes whichever adapter and table were in use when the error happened.
            ' The exception is neither rethrown nor reported, so the caller cannot tell which
            ' lists were left unloaded.
            If Not cmd Is Nothing Then cmd.Dispose() : cmd = Nothing
            If Not dtab Is Nothing Then dtab.Dispose() : dtab = Nothing
        Finally
            ' This restores the flag saved at entry on both the normal path and the error path.
            mfrm.blnexecute = lblnExecute
        End Try
    End Sub

End Class
