' Copies one row of the "dgvFlight" or "dgvHotel" table in dSData into the same row of the form's
' flight or hotel grid, matching each grid column's name to a table column. Date columns get a
' Date or Nothing, and all other columns get trimmed text. A per-column array can name a further
' table column whose value goes into the cell's Tag. The row is then marked with RowStatus 1 and
' its changes accepted, and any error is shown as a warning rather than thrown.
Imports System.Data.OleDb

Partial Public Class clsScheduler

    Public Sub GetCellData_Flight(ByVal RowIndex As Integer)
        Try

            If dSData.Tables("dgvFlight") Is Nothing Then Exit Sub
            ' If RowIndex is not below the table's row count, the sub does nothing. For example,
            ' RowIndex 5 with 5 rows is skipped.
            If dSData.Tables("dgvFlight").Rows.Count > RowIndex Then
                ' The loop starts at column 1, so grid column 0 is never written.
                For I As Integer = 1 To mfrm.dgvFlight.Columns.Count - 1
                    Dim ColName = mfrm.dgvFlight.Columns(I).Name
                    If ColName = "dgvColDepDate" Or ColName = "dgvColArrDate" Then
                        ' Appending "" turns DBNull into an empty string, which IsDate rejects, so
                        ' a null date clears the cell.
                        If IsDate(dSData.Tables("dgvFlight").Rows(RowIndex).Item(mfrm.dgvFlight.Columns(I).Name) & "") Then
                            mfrm.dgvFlight.Item(I, RowIndex).Value = CDate(dSData.Tables("dgvFlight").Rows(RowIndex).Item(mfrm.dgvFlight.Columns(I).Name) & "")
                        Else
                            mfrm.dgvFlight.Item(I, RowIndex).Value = Nothing
                        End If

                    Else
                        mfrm.dgvFlight.Item(I, RowIndex).Value = Trim(dSData.Tables("dgvFlight").Rows(RowIndex).Item(mfrm.dgvFlight.Columns(I).Name) & "")
                    End If


                    ' The array is indexed by grid column position, and an empty entry means that
                    ' cell gets no Tag.
                    If Not ArrFlightTagColumn(I) = "" Then
                        mfrm.dgvFlight.Item(I, RowIndex).tag = dSData.Tables("dgvFlight").Rows(RowIndex).Item(ArrFlightTagColumn(I)) & ""
                    End If
                Next

                dSData.Tables("dgvFlight").Rows(RowIndex).Item("RowStatus") = 1
                ' AcceptChanges leaves the row Unchanged, so setting RowStatus here is not kept as
                ' a pending edit.
                dSData.Tables("dgvFlight").Rows(RowIndex).AcceptChanges()
            End If
        Catch ex As Exception
            Call ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Public Sub GetCellData_Hotel(ByVal RowIndex As Integer)
        Try

            If dSData.Tables("dgvHotel") Is Nothing Then Exit Sub
            If dSData.Tables("dgvHotel").Rows.Count > RowIndex Then
                For I As Integer = 1 To mfrm.dgvHotel.Columns.Count - 1
                    Dim ColName = mfrm.dgvHotel.Columns(I).Name
                    ' Check-in and check-out follow the same date rule as the flight dates.
                    If ColName = "dgvColCheckIn" Or ColName = "dgvColCheckOut" Then
                        If IsDate(dSData.Tables("dgvHotel").Rows(RowIndex).Item(mfrm.dgvHotel.Columns(I).Name) & "") Then
                            mfrm.dgvHotel.Item(I, RowIndex).Value = CDate(dSData.Tables("dgvHotel").Rows(RowIndex).Item(mfrm.dgvHotel.Columns(I).Name) & "")
                        Else
                            mfrm.dgvHotel.Item(I, RowIndex).Value = Nothing
                        End If

                    Else
                        mfrm.dgvHotel.Item(I, RowIndex).Value = Trim(dSData.Tables("dgvHotel").Rows(RowIndex).Item(mfrm.dgvHotel.Columns(I).Name) & "")
                    End If


                    If Not ArrHotelTagColumn(I) = "" Then
                        mfrm.dgvHotel.Item(I, RowIndex).tag = dSData.Tables("dgvHotel").Rows(RowIndex).Item(ArrHotelTagColumn(I)) & ""
                    End If
                Next

                dSData.Tables("dgvHotel").Rows(RowIndex).Item("RowStatus") = 1
                ' Accepting the row means this load does not register as a user change.
                dSData.Tables("dgvHotel").Rows(RowIndex).AcceptChanges()
            End If
        Catch ex As Exception
            Call ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

End Class
