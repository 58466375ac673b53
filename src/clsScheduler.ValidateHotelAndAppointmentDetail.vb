Option Strict Off
Option Explicit On

Partial Public Class clsScheduler

    ''' <summary>
    ''' Checks each hotel row that has any content: a hotel name is required, and check-in must not
    ''' be later than check-out when both dates parse. Returns True only if every such row passes.
    ''' </summary>
    Private Function ValidateHotelDetail() As Boolean
        Try
            ' Preset to False so an early exit or a caught exception returns False.
            ValidateHotelDetail = False
            Dim dgv = mfrm.dgvHotel()
            Dim icnt As Integer
            For icnt = 0 To dgv.Rows.count - 1
                ' Only rows with some field filled are checked, so blank rows pass. Appending ""
                ' turns an empty cell into an empty string.
                If Trim(dgv.Item("dgvColName", icnt).Value & "") <> "" Or Trim(dgv.Item("dgvColAdd", icnt).Value & "") <> "" Or Trim(dgv.Item("dgvColRoomType", icnt).Value & "") <> "" Or IsDate(dgv.Item("dgvColCheckIn", icnt).Value & "") = True Or IsDate(dgv.Item("dgvColCheckOut", icnt).Value & "") = True Or Trim(dgv.Item("dgvColRate", icnt).Value & "") <> "" Or Trim(dgv.Item("dgvColTelNo", icnt).Value & "") <> "" Then
                    ' The name is judged by its trimmed text, not by a Tag, so any typed name
                    ' passes.
                    If Trim(dgv.Item("dgvColName", icnt).value & "") = "" Then
                        ShowMessage("Please enter a hotel name to save the entry.", "Hotel")
                        dgv.CurrentCell = dgv.Item("dgvColName", icnt)
                        ' Tab 4 holds the hotel grid and is selected before focus moves to it.
                        mfrm.TCSchedule.SelectedIndex = 4
                        dgv.focus()
                        Exit Function
                    ElseIf IsDate(Trim(dgv.Item("dgvColCheckIn", icnt).Value & "")) = True And IsDate(Trim(dgv.Item("dgvColCheckOut", icnt).Value & "")) = True Then
                        ' Equal check-in and check-out pass; only a later check-in fails.
                        If CDate(Trim(dgv.Item("dgvColCheckIn", icnt).Value & "")) > CDate(Trim(dgv.Item("dgvColCheckOut", icnt).Value & "")) Then
                            ShowMessage("Check-Out date/time must be after check-In date/time.", "Hotel")
                            ' The check-out cell is selected as the one to correct.
                            dgv.CurrentCell = dgv.Item("dgvColCheckOut", icnt)
                            mfrm.TCSchedule.SelectedIndex = 4
                            dgv.focus()
                            Exit Function
                        End If
                    End If
                End If
            Next
            dgv = Nothing
            ' This is reached only when no row failed; an empty grid returns True.
            Return True
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' Requires a positive location Tag on each appointment row that has content. No other field is
    ''' checked, and the date only decides whether a row counts as filled.
    ''' </summary>
    Private Function ValidateAppointmentDetail() As Boolean
        Try
            ValidateAppointmentDetail = False
            Dim dgv = mfrm.dgvAppointment()
            Dim icnt As Integer
            For icnt = 0 To dgv.Rows.count - 1
                ' A row counts as filled if location, meeting-with, telephone, mobile, company or
                ' subject has non-blank text, or if the date parses.
                If Trim(dgv.Item("dgvColLocation", icnt).Value & "") <> "" Or IsDate(dgv.Item("dgvColDate", icnt).Value & "") = True Or Trim(dgv.Item("dgvColMeetingWith", icnt).Value & "") <> "" Or Trim(dgv.Item("dgvColTelNo", icnt).Value & "") <> "" Or Trim(dgv.Item("dgvColMobileNo", icnt).Value & "") <> "" Or Trim(dgv.Item("dgvColCompany", icnt).Value & "") <> "" Or Trim(dgv.Item("dgvColSubject", icnt).Value & "") <> "" Then
                    ' A location counts only through the cell's Tag holding a positive number;
                    ' typed text alone fails, and a non-numeric Tag reads as 0.
                    If Val(dgv.Item("dgvColLocation", icnt).tag & "") <= 0 Then
                        ShowMessage("Please enter a location to save the apponitment.", "Appointments")
                        dgv.CurrentCell = dgv.Item("dgvColLocation", icnt)
                        ' Tab 5 holds the appointment grid.
                        mfrm.TCSchedule.SelectedIndex = 5
                        dgv.focus()
                        Exit Function
                    End If
                End If
            Next
            dgv = Nothing
            ' Every filled row had a location, so True is returned.
            Return True
        Catch ex As Exception
            ' Inside Catch, Err holds the caught exception, so Err.Description gives its message;
            ' the preset False is returned.
            ShowMessage(Err.Description, "Warning")
        End Try
    End Function

End Class
