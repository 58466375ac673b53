' Copies the child rows of one imported schedule from the in-memory dsImport dataset into four
' database tables, filed under a new schedule id. Each public method filters one dsImport table by
' the old schedule id and gets a fresh key per row from GetNewRecordId. It turns lookup names into
' values through ParameterMaster or CurrencyMaster and runs one INSERT per row on the caller's
' command object. The methods share only dsImport and cmd, so the caller must already hold
' New_SchId. Each returns True when all rows are written; on an exception it shows the message and
' returns False.
Imports System.Data.OleDb
Partial Public Class clsImport
    ''' <summary>
    ''' Doubles every single quote, so it's becomes it''s and the text stays inside one SQL string
    ''' literal; Convert.ToString turns Nothing or DBNull into an empty string.
    ''' </summary>
    Private Function QuoteText(ByVal Value As Object) As String
        Return Replace(Convert.ToString(Value), "'", "''")
    End Function
    Public Function Advance(ByVal cmd As Object, ByVal SchId As Integer, ByVal New_SchId As Integer) As Boolean
        Dim dvAdvance As DataView = Nothing
        Try
            ' Matches rows by the old id, e.g. SchId 5 gives the filter RP_SchId=5; the rows are
            ' then written under New_SchId.
            dvAdvance = New DataView(dsImport.Tables("Advances"), " RP_SchId=" & SchId, "", DataViewRowState.CurrentRows)
            For Cnt As Integer = 0 To dvAdvance.Count - 1
                ' A new key is fetched per row, before its INSERT, on the same cmd, so every
                ' inserted row gets its own id.
                Dim New_AdvId As Integer = GetNewRecordId(cmd, "RecPayDetail", "RP_Id")
                ' RP_Date keeps only the date part; ModifiedBy is always 1, and ModifiedDate is
                ' Now written with the application culture's short date and short time patterns.
                Dim Str As String = "Insert into RecPayDetail (RP_Id,RP_SchId,RP_Date,RP_ModePrmId,RP_Amount,RP_CurrId,RP_Remarks,ModifiedBy,ModifiedDate) values(" & New_AdvId & "," & New_SchId & ",'" & CType(dvAdvance.Item(Cnt)("RP_Date"), Date).Date & "','" & ParameterMaster(cmd, ParameterType.TransactionMode, dvAdvance.Item(Cnt)("Trans_Mode"), "") & "','" & QuoteText(dvAdvance.Item(Cnt)("RP_Amount")) & "','" & CurrencyMaster(cmd, dvAdvance.Item(Cnt)("Curr_Name")) & "','" & QuoteText(dvAdvance.Item(Cnt)("RP_Remarks")) & "'," & 1 & ",'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString()) & "')"
                cmd.CommandText = Str
                ' If a later row throws, rows this loop already inserted are not removed here.
                cmd.ExecuteNonQuery()
            Next
            Return True
        Catch ex As Exception
            ' No Return follows, so the function falls through and returns the Boolean default,
            ' False.
            MsgBox(ex.Message())
        Finally
            ' Runs on success and on failure, so the view over the shared dataset is always
            ' released.
            If Not (dvAdvance Is Nothing) Then
                dvAdvance.Dispose()
                dvAdvance = Nothing
            End If
        End Try
    End Function
    Public Function Expense(ByVal cmd As Object, ByVal SchId As Integer, ByVal New_SchId As Integer) As Boolean
        Dim dvExpense As DataView = Nothing
        Try
            ' Same pattern as Advance, filtering the Expenses table on ExpD_SchId.
            dvExpense = New DataView(dsImport.Tables("Expenses"), " ExpD_SchId=" & SchId, "", DataViewRowState.CurrentRows)
            For Cnt As Integer = 0 To dvExpense.Count - 1
                Dim New_ExpId As Integer = GetNewRecordId(cmd, "ExpenceDetail", "ExpD_Id")
                ' Calls ParameterMaster twice with different ParameterType values, once for the
                ' payment mode and once for the expense category; CurrRate and Amount are inserted
                ' as quoted text.
                Dim Str As String = "insert into ExpenceDetail (ExpD_id,ExpD_SchId,ExpD_ExpDate,ExpD_Description,ExpD_Remarks,ExpD_PMPrmId,ExpD_CurrId,ExpD_CurrRate,ExpD_CtgPrmId,ExpD_Amount,ModifiedBy,ModifiedDate) values(" & New_ExpId & "," & New_SchId & ",'" & CType(dvExpense.Item(Cnt)("ExpD_ExpDate"), Date).Date & "','" & QuoteText(dvExpense.Item(Cnt)("ExpD_Description")) & "','" & QuoteText(dvExpense.Item(Cnt)("ExpD_Remarks")) & "','" & ParameterMaster(cmd, ParameterType.PaymentMode, dvExpense.Item(Cnt)("Pymt_Mode"), "") & "','" & CurrencyMaster(cmd, dvExpense.Item(Cnt)("Curr_Name")) & "','" & QuoteText(dvExpense.Item(Cnt)("ExpD_CurrRate")) & "','" & ParameterMaster(cmd, ParameterType.ExpenseCategory, dvExpense.Item(Cnt)("Pymt_Ctg"), "") & "','" & QuoteText(dvExpense.Item(Cnt)("ExpD_Amount")) & "'," & 1 & ",'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString()) & "')"
                cmd.CommandText = Str
                cmd.ExecuteNonQuery()
            Next
            Return True
        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            If Not (dvExpense Is Nothing) Then
                dvExpense.Dispose()
                dvExpense = Nothing
            End If
        End Try
    End Function
    Public Function ExchangeCurrency(ByVal cmd As Object, ByVal SchId As Integer, ByVal New_SchId As Integer) As Boolean
        Dim dvExchange As DataView = Nothing
        Try
            ' Each exchange row refers to two currencies, so the loop below resolves a source and
            ' a destination name.
            dvExchange = New DataView(dsImport.Tables("Exchanges"), " Ex_SchId=" & SchId, "", DataViewRowState.CurrentRows)
            For Cnt As Integer = 0 To dvExchange.Count - 1
                Dim New_ExchangeId As Integer = GetNewRecordId(cmd, "CurrExchangeDetail", "Ex_Id")
                ' CurrencyMaster is called once for SCurr_Name and once for DCurr_Name; the two
                ' amounts are stored beside their own currency ids.
                Dim Str As String = "Insert into CurrExchangeDetail (Ex_Id,Ex_SchId,Ex_Date,Ex_SCurrId,Ex_SAmt,Ex_DCurrId,Ex_DAmt,Ex_Remarks,ModifiedBy,ModifiedDate) values(" & New_ExchangeId & "," & New_SchId & ",'" & CType(dvExchange.Item(Cnt)("Ex_Date"), Date).Date & "','" & CurrencyMaster(cmd, dvExchange.Item(Cnt)("SCurr_Name")) & "','" & QuoteText(dvExchange.Item(Cnt)("Ex_SAmt")) & "','" & CurrencyMaster(cmd, dvExchange.Item(Cnt)("DCurr_Name")) & "','" & QuoteText(dvExchange.Item(Cnt)("Ex_DAmt")) & "','" & QuoteText(dvExchange.Item(Cnt)("Ex_Remarks")) & "'," & 1 & ",'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString()) & "')"

                cmd.CommandText = Str
                cmd.ExecuteNonQuery()
            Next
            Return True
        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            If Not (dvExchange Is Nothing) Then
                dvExchange.Dispose()
                dvExchange = Nothing
            End If
        End Try
    End Function
    Public Function Appointments(ByVal cmd As Object, ByVal SchId As Integer, ByVal New_SchId As Integer) As Boolean
        Dim dvAppointment As DataView = Nothing
        Try
            ' The filter uses the column SchA_Schid, spelled as it appears in the Appointments
            ' table.
            dvAppointment = New DataView(dsImport.Tables("Appointments"), " SchA_Schid=" & SchId, "", DataViewRowState.CurrentRows)
            For Cnt As Integer = 0 To dvAppointment.Count - 1
                Dim New_AppointmentId As Integer = GetNewRecordId(cmd, "AppointmentDetail", "SchA_Id")
                ' Unlike the other methods, SchA_Date keeps its time, formatted with the culture's
                ' short date and short time patterns. The three ParameterMaster results go in
                ' without quotes, and SchA_SchVid is always 0.
                Dim Str As String = "Insert into AppointmentDetail (SchA_Id,SchA_Schid,SchA_Date,SchA_LocationID,SchA_MwithId,SchA_PTelNo1,SchA_PTelNo2,SchA_CompNameId,SchA_Comment,SchA_SchVid,ModifiedBy,ModifiedDate) values(" & New_AppointmentId & "," & New_SchId & ",'" & Format(CType(dvAppointment.Item(Cnt)("SchA_Date"), Date), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString()) & "'," & ParameterMaster(cmd, ParameterType.PlaceVisited, dvAppointment.Item(Cnt)("Location"), "") & "," & ParameterMaster(cmd, ParameterType.MeetingWith, dvAppointment.Item(Cnt)("Meeting"), "") & ",'" & QuoteText(dvAppointment.Item(Cnt)("SchA_PTelNo1")) & "','" & QuoteText(dvAppointment.Item(Cnt)("SchA_PTelNo2")) & "'," & ParameterMaster(cmd, ParameterType.CompanyName, dvAppointment.Item(Cnt)("Company"), "") & ",'" & QuoteText(dvAppointment.Item(Cnt)("SchA_Comment")) & "'," & 0 & "," & 1 & ",'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString()) & "')"

                cmd.CommandText = Str
                cmd.ExecuteNonQuery()
            Next
            Return True
        Catch ex As Exception
            ' Like the other methods, a failure is reported only by a message box and a False
            ' result, so the caller must check the return value.
            MsgBox(ex.Message())
        Finally
            If Not (dvAppointment Is Nothing) Then
                dvAppointment.Dispose()
                dvAppointment = Nothing
            End If
        End Try
    End Function
End Class
