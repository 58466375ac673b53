Option Strict Off
Partial Public Class clsScheduler
    ''' <summary>
    ''' Checks each flight row that has any content and returns True only when all of them pass; the
    ''' first failing cell is reported, selected and focused, and no later row is checked.
    ''' </summary>
    Private Function ValidateFlightDetail() As Boolean
        ' d is typed Object, so members such as Rows, Item and currentcell are resolved at run
        ' time, which Option Strict Off allows.
        Dim d As Object, i As Integer
        Try

            ' Every early exit and a caught exception return False; only a full pass over all rows
            ' reaches True.
            ValidateFlightDetail = False
            d = mfrm.dgvFlight
            For i = 0 To d.Rows.count - 1
                ' A row counts as filled if any text field is non-blank or either date parses; an
                ' unparseable date alone leaves the row skipped. Appending "" turns a Nothing or
                ' DBNull value into an empty string.
                If Trim(d.Item("dgvColFrom", i).Value & "") <> "" Or Trim(d.Item("dgvColTo", i).Value & "") <> "" Or Trim(d.Item("dgvColAirLine", i).Value & "") <> "" Or _
                   Trim(d.Item("dgvColPNRNo", i).Value & "") <> "" Or Trim(d.Item("dgvColFlightNo", i).Value & "") <> "" Or Trim(d.Item("dgvColSeatNo", i).Value & "") <> "" Or _
                   IsDate(Trim(d.Item("dgvColDepDate", i).Value & "")) Or IsDate(Trim(d.Item("dgvColArrDate", i).Value & "")) Or Trim(d.Item("dgvColDOM", i).Value & "") <> "" Or _
                   Trim(d.Item("dgvColPUM", i).Value & "") <> "" Then
                    ' Ports and airline are judged by the cell Tag, not the shown text, so a typed
                    ' name with no positive numeric Tag still fails; Val of an empty Tag gives 0.
                    If Val(d.Item("dgvColFrom", i).Tag & "") <= 0 Then
                        ' Checks in a row stop at the first failure and run in this order: from
                        ' port, to port, airline, the three length limits, then the date order.
                        ShowMessage("Please enter the port of departure in the from field.", "Flight")
                        d.currentcell = d.Item("dgvColFrom", i)
                        ' Tab 3 holds the flight grid; it is selected so the chosen cell is on
                        ' screen when the grid takes focus.
                        mfrm.TCSchedule.SelectedIndex = 3
                        d.focus()
                        Exit Function
                    ElseIf Val(d.Item("dgvColTo", i).Tag & "") <= 0 Then
                        ShowMessage("Please enter the destination port in the to field.", "Flight")
                        d.currentcell = d.Item("dgvColTo", i)
                        mfrm.TCSchedule.SelectedIndex = 3
                        d.focus()
                        Exit Function
                    ElseIf Val(d.Item("dgvColAirLine", i).Tag & "") <= 0 Then
                        ShowMessage("Please enter the name of the airline.", "Flight")
                        d.currentcell = d.Item("dgvColAirLine", i)
                        mfrm.TCSchedule.SelectedIndex = 3
                        d.focus()
                        Exit Function
                    ElseIf Trim(d.Item("dgvColPNRNo", i).value & "").Length > 127 Then
                        ' The limit applies to the trimmed text, so 127 characters pass and 128
                        ' fail; surrounding spaces do not count.
                        ShowMessage("PNR number cannot be more than 127 characters.", "Flight")
                        d.currentcell = d.Item("dgvColPNRNo", i)
                        mfrm.TCSchedule.SelectedIndex = 3
                        d.focus()
                        Exit Function
                    ElseIf Trim(d.Item("dgvColFlightNo", i).value & "").Length > 127 Then
                        ShowMessage("Flight number cannot be more than 127 characters.", "Flight")
                        d.currentcell = d.Item("dgvColFlightNo", i)
                        mfrm.TCSchedule.SelectedIndex = 3
                        d.focus()
                        Exit Function
                    ElseIf Trim(d.Item("dgvColSeatNo", i).value & "").Length > 50 Then
                        ' The same rule with a limit of 50: a 51-character seat number fails.
                        ShowMessage("Seat number cannot be more than 50 characters.", "Flight")
                        d.currentcell = d.Item("dgvColSeatNo", i)
                        mfrm.TCSchedule.SelectedIndex = 3
                        d.focus()
                        Exit Function
                    ElseIf IsDate(Trim(d.Item("dgvColDepDate", i).Value & "")) And IsDate(Trim(d.Item("dgvColArrDate", i).Value & "")) Then
                        ' Dates are compared only when both parse, so a row with one date or none
                        ' skips this test. Equal times pass, while departure 10:00 and arrival
                        ' 09:00 on the same day fail.
                        If CDate(Trim(d.Item("dgvColDepDate", i).Value & "")) > CDate(Trim(d.Item("dgvColArrDate", i).Value & "")) Then
                            ShowMessage("Flight arrival date/time must be after departure date/time.", "Flight")
                            ' The arrival cell, not the departure cell, is selected for the user
                            ' to correct.
                            d.currentcell = d.Item("dgvColArrDate", i)
                            mfrm.TCSchedule.SelectedIndex = 3
                            d.focus()
                            Exit Function
                        End If
                    End If
                End If
            Next
            d = Nothing
            ' This is reached only when no row failed; a grid with no rows also falls through here
            ' and returns True.
            ValidateFlightDetail = True
        Catch ex As Exception
            ' The return value was preset to False, so an exception raised while reading the grid
            ' yields False after the message is shown.
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

End Class
