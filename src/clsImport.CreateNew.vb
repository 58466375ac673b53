' Sets up one row of the import grid frm.DGV2 from a case code: 0 marks the row as new and
' editable, 1 to 3 mark it as already existing and skipped, with the status naming what matched,
' and 4 marks it as existing and to be overwritten. Each case writes the short name, status,
' exists and action cells, styles the status cell, and locks or unlocks the four checkbox columns.
' The status and exists cells get the same text in both Value and Tag, so code reading either sees
' the same result. Errors are shown in a message box instead of being raised.
Partial Public Class clsImport
    ''----------------------Create New
    Sub createNew(ByVal i As Integer, ByVal rowindex As Integer)
        Try
            Select Case i
                Case 0
                    ' A new row's short name starts as a copy of its name and stays editable,
                    ' since the short name cell is unlocked below.
                    frm.DGV2.Item("dgvSname", rowindex).Value = frm.DGV2.Item("dgvName", rowindex).Value
                    frm.DGV2.Item("dgvStatus", rowindex).Value = "None"
                    frm.DGV2.Item("dgvStatus", rowindex).Tag = "None"
                    frm.DGV2.Item("dgvExist", rowindex).Value = "No" : frm.DGV2.Item("dgvExist", rowindex).Tag = "No"
                    ' The action text is appended to this cell's own drop-down list and then
                    ' selected, so the list gains the option this case chose.
                    frm.DGV2.Item("dgvAction", rowindex).items.add("Create New")
                    frm.DGV2.Item("dgvAction", rowindex).Value = "Create New"
                    ' Regular black text undoes the underlined blue style that cases 1 to 3 give
                    ' the status cell, so a row moved back to case 0 looks normal again.
                    frm.DGV2.Item("dgvStatus", rowindex).Style.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    frm.DGV2.Item("dgvStatus", rowindex).Style.ForeColor = Color.Black
                    frm.DGV2.Item("dgvStatus", rowindex).Style.SelectionForeColor = Color.Black
                    ' All four options start ticked and unlocked, letting the user untick any of
                    ' them for a new row.
                    frm.DGV2.Item("dgvAdvance", rowindex).Value = True
                    frm.DGV2.Item("dgvExchange", rowindex).Value = True
                    frm.DGV2.Item("dgvExpense", rowindex).Value = True
                    frm.DGV2.Item("dgvAppointment", rowindex).Value = True
                    frm.DGV2.Item("dgvSname", rowindex).ReadOnly = False
                    frm.DGV2.Item("dgvAdvance", rowindex).readonly = False
                    frm.DGV2.Item("dgvExchange", rowindex).readonly = False
                    frm.DGV2.Item("dgvExpense", rowindex).ReadOnly = False
                    frm.DGV2.Item("dgvAppointment", rowindex).ReadOnly = False
                Case 1
                    ' A skipped row gets an empty short name that is then locked, so nothing can
                    ' be typed for it.
                    frm.DGV2.Item("dgvSname", rowindex).Value = ""


                    frm.DGV2.Item("dgvAction", rowindex).Value = "Skip"
                    frm.DGV2.Item("dgvAction", rowindex).items.add("Skip")

                    frm.DGV2.Item("dgvSname", rowindex).ReadOnly = True

                    ' Case 1 reports "Date" as the match; case 2 reports "Currency" and case 3
                    ' reports both.
                    frm.DGV2.Item("dgvStatus", rowindex).Value = "Date"
                    frm.DGV2.Item("dgvStatus", rowindex).Tag = "Date"

                    frm.DGV2.Item("dgvExist", rowindex).Value = "Yes"
                    frm.DGV2.Item("dgvExist", rowindex).Tag = "Yes"

                    ' Matched statuses are drawn underlined in blue, which cases 0 and 4 reset to
                    ' regular black.
                    frm.DGV2.Item("dgvStatus", rowindex).Style.Font = New Font("Tahoma", 8.25!, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
                    frm.DGV2.Item("dgvStatus", rowindex).Style.ForeColor = Color.Blue
                    frm.DGV2.Item("dgvStatus", rowindex).Style.SelectionForeColor = Color.Blue

                    ' The four options are locked but their ticks are not changed, so they keep
                    ' whatever values the row already had.
                    frm.DGV2.Item("dgvAdvance", rowindex).readonly = True
                    frm.DGV2.Item("dgvExchange", rowindex).readonly = True
                    frm.DGV2.Item("dgvExpense", rowindex).ReadOnly = True
                    frm.DGV2.Item("dgvAppointment", rowindex).ReadOnly = True
                Case 2
                    frm.DGV2.Item("dgvSname", rowindex).Value = ""


                    frm.DGV2.Item("dgvAction", rowindex).Value = "Skip"
                    frm.DGV2.Item("dgvAction", rowindex).items.add("Skip")


                    frm.DGV2.Item("dgvStatus", rowindex).Value = "Currency"
                    frm.DGV2.Item("dgvStatus", rowindex).Tag = "Currency"
                    frm.DGV2.Item("dgvExist", rowindex).Tag = "Yes" : frm.DGV2.Item("dgvExist", rowindex).Value = "Yes"

                    ' Unlike case 1, case 2 sets no SelectionForeColor, so a selected status cell
                    ' keeps its previous selection colour.
                    frm.DGV2.Item("dgvStatus", rowindex).Style.Font = New Font("Tahoma", 8.25!, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
                    frm.DGV2.Item("dgvStatus", rowindex).Style.ForeColor = Color.Blue
                    frm.DGV2.Item("dgvSname", rowindex).ReadOnly = True

                    frm.DGV2.Item("dgvAdvance", rowindex).readonly = True
                    frm.DGV2.Item("dgvExchange", rowindex).readonly = True
                    frm.DGV2.Item("dgvExpense", rowindex).ReadOnly = True
                    frm.DGV2.Item("dgvAppointment", rowindex).ReadOnly = True

                Case 3

                    ' Case 3 sets ReadOnly on the short name twice, before and after the action
                    ' cell, with the same final effect as setting it once.
                    frm.DGV2.Item("dgvSname", rowindex).ReadOnly = True
                    frm.DGV2.Item("dgvSname", rowindex).Value = ""

                    frm.DGV2.Item("dgvAction", rowindex).Value = "Skip"
                    frm.DGV2.Item("dgvAction", rowindex).items.add("Skip")

                    frm.DGV2.Item("dgvSname", rowindex).ReadOnly = True

                    frm.DGV2.Item("dgvStatus", rowindex).Value = "Date & Curreny"
                    frm.DGV2.Item("dgvStatus", rowindex).Tag = "Date & Curreny"
                    frm.DGV2.Item("dgvExist", rowindex).Tag = "Yes"
                    frm.DGV2.Item("dgvExist", rowindex).Value = "Yes"

                    frm.DGV2.Item("dgvStatus", rowindex).Style.Font = New Font("Tahoma", 8.25!, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
                    frm.DGV2.Item("dgvStatus", rowindex).Style.ForeColor = Color.Blue

                    frm.DGV2.Item("dgvAdvance", rowindex).readonly = True
                    frm.DGV2.Item("dgvExchange", rowindex).readonly = True
                    frm.DGV2.Item("dgvExpense", rowindex).ReadOnly = True
                    frm.DGV2.Item("dgvAppointment", rowindex).ReadOnly = True
                Case 4
                    frm.DGV2.Item("dgvSname", rowindex).ReadOnly = True
                    ' Case 4 takes the short name from column index 1 by position rather than by
                    ' column name, then keeps it locked.
                    frm.DGV2.Item("dgvSname", rowindex).Value = frm.DGV2.Item(1, rowindex).Value

                    frm.DGV2.Item("dgvStatus", rowindex).Value = "None"
                    frm.DGV2.Item("dgvStatus", rowindex).Tag = "None"

                    frm.DGV2.Item("dgvAction", rowindex).Value = "Overwrite"
                    frm.DGV2.Item("dgvAction", rowindex).items.add("Overwrite")

                    frm.DGV2.Item("dgvExist", rowindex).Tag = "Yes"
                    frm.DGV2.Item("dgvExist", rowindex).Value = "Yes"

                    'Change back to normal style
                    frm.DGV2.Item("dgvStatus", rowindex).Style.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    frm.DGV2.Item("dgvStatus", rowindex).Style.ForeColor = Color.Black

                    ' As in case 0, all four options are ticked and unlocked, so for an
                    ' overwritten row the user chooses which of them apply.
                    frm.DGV2.Item("dgvAdvance", rowindex).Value = True
                    frm.DGV2.Item("dgvExchange", rowindex).Value = True
                    frm.DGV2.Item("dgvExpense", rowindex).Value = True
                    frm.DGV2.Item("dgvAppointment", rowindex).Value = True
                    frm.DGV2.Item("dgvAdvance", rowindex).Readonly = False
                    frm.DGV2.Item("dgvExchange", rowindex).Readonly = False
                    frm.DGV2.Item("dgvExpense", rowindex).ReadOnly = False
                    frm.DGV2.Item("dgvAppointment", rowindex).ReadOnly = False
            End Select
        Catch ex As Exception
            ' After the message the method returns normally; cells written before the failure keep
            ' their new values.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
