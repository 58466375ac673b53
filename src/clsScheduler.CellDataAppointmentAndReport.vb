' Copies one data row at a time into the matching row of the appointment or report grid on the
' form, matching grid columns to data-table columns by name. Both routines read from dSData and
' write to mfrm, and use per-column arrays to fill cell tags from other data columns. The
' appointment routine also stores, in its button cell's tag, the index of the linked report row,
' so the report table needs loading first. Each copied data row then gets RowStatus 1 and has its
' changes accepted.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms


Partial Public Class clsScheduler

    ''' <summary>
    ''' Exits quietly when the table is missing or has no row at RowIndex; any error is shown as a
    ''' warning and not rethrown.
    ''' </summary>
    Sub GetCellData_Appointment(ByVal RowIndex As Integer)
        Try
            Dim J As Integer, I As Integer

            If dSData.Tables("dgvAppointment") Is Nothing Then Exit Sub
            If dSData.Tables("dgvAppointment").Rows.Count > RowIndex Then
                ' Starting at 1 means grid column 0 is never filled here; every other grid column
                ' name must exist in the data table, or Item throws and the rest of the row stays
                ' unfilled.
                For J = 1 To mfrm.dgvAppointment.Columns.Count - 1
                    Select Case mfrm.dgvAppointment.Columns.Item(J).Name
                        Case "dgvColButton"

                        Case "dgvColDate"
                            ' Appending "" turns DBNull into an empty string, which fails IsDate,
                            ' so the cell is left empty.
                            If IsDate(dSData.Tables("dgvAppointment").Rows(RowIndex).Item(mfrm.dgvAppointment.Columns.Item(J).Name) & "") Then
                                mfrm.dgvAppointment.Item(J, RowIndex).Value = CDate(dSData.Tables("dgvAppointment").Rows(RowIndex).Item(mfrm.dgvAppointment.Columns.Item(J).Name) & "")
                            Else
                                mfrm.dgvAppointment.Item(J, RowIndex).Value = Nothing
                            End If
                        Case Else
                            mfrm.dgvAppointment.Item(J, RowIndex).Value = Trim(dSData.Tables("dgvAppointment").Rows(RowIndex).Item(mfrm.dgvAppointment.Columns.Item(J).Name) & "")
                    End Select
                    ' The array is indexed by grid column position; a nonempty entry names the
                    ' data column whose text becomes the cell's tag.
                    If ArrAppointmentTagColumn(J) <> "" Then
                        mfrm.dgvAppointment.Item(J, RowIndex).tag = dSData.Tables("dgvAppointment").Rows(RowIndex).Item(ArrAppointmentTagColumn(J)) & ""
                    End If
                Next J
                ' Cleared first so a row with no linked report keeps no old index; for example,
                ' SchA_schVId 7 matching the report row at position 3 gives tag 3.
                mfrm.dgvAppointment.Item("dgvColButton", RowIndex).Tag = Nothing
                ' Val of empty or nonnumeric text is 0, so such rows skip the lookup.
                If Val(dSData.Tables("dgvAppointment").Rows(RowIndex).Item("SchA_schVId") & "") > 0 Then
                    If dSData.Tables("dgvvReport").Select("dgvColId=" & dSData.Tables("dgvAppointment").Rows(RowIndex).Item("SchA_schVId")).Length > 0 Then
                        I = dSData.Tables("dgvvReport").Rows.IndexOf(dSData.Tables("dgvvReport").Select("dgvColId=" & dSData.Tables("dgvAppointment").Rows(RowIndex).Item("SchA_schVId"))(0))
                        If I > -1 Then
                            mfrm.dgvAppointment.Item("dgvColButton", RowIndex).Tag = I
                        End If
                    End If
                End If
                ' Accepting changes after setting the status leaves the row reading as unchanged
                ' after loading.
                dSData.Tables("dgvAppointment").Rows(RowIndex).Item("RowStatus") = 1
                dSData.Tables("dgvAppointment").Rows(RowIndex).AcceptChanges()
            End If

        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        End Try


    End Sub

    ''' <summary>
    ''' Same per-column copy as for appointments, but with no link to another table.
    ''' </summary>
    Sub GetCellData_Report(ByVal RowIndex As Integer)
        Try
            Dim J As Integer

            If dSData.Tables("dgvVReport") Is Nothing Then Exit Sub

            If dSData.Tables("dgvVReport").Rows.Count > RowIndex Then
                For J = 1 To mfrm.dgvVReport.Columns.Count - 1
                    Select Case mfrm.dgvVReport.Columns.Item(J).Name
                        Case "dgvColButton"

                        Case "dgvColDate"
                            If IsDate(dSData.Tables("dgvVReport").Rows(RowIndex).Item(mfrm.dgvVReport.Columns.Item(J).Name) & "") Then
                                mfrm.dgvVReport.Item(J, RowIndex).Value = CDate(dSData.Tables("dgvVReport").Rows(RowIndex).Item(mfrm.dgvVReport.Columns.Item(J).Name) & "")
                            Else
                                mfrm.dgvVReport.Item(J, RowIndex).Value = Nothing
                            End If
                        Case Else
                            mfrm.dgvVReport.Item(J, RowIndex).Value = Trim(dSData.Tables("dgvVReport").Rows(RowIndex).Item(mfrm.dgvVReport.Columns.Item(J).Name) & "")
                    End Select
                    If ArrReportTagColumn(J) <> "" Then
                        mfrm.dgvVReport.Item(J, RowIndex).tag = dSData.Tables("dgvVReport").Rows(RowIndex).Item(ArrReportTagColumn(J)) & ""
                    End If
                Next J

                dSData.Tables("dgvVReport").Rows(RowIndex).Item("RowStatus") = 1
                dSData.Tables("dgvVReport").Rows(RowIndex).AcceptChanges()
            End If

        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        End Try


    End Sub

End Class
