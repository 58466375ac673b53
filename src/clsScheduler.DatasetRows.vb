' Keeps the named tables of the shared dataset dSData in step with grid rows: it inserts a blank
' row at a position, appends a copy of a row, blanks a row's cells, and loads one "dgvAdvance"
' table row into the form's dgvAdvance grid. Each method does nothing when the table is missing or
' the index is not below the row count.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Reporting.WinForms
Partial Public Class clsScheduler
    Public Sub InsertRowToDataset(ByVal pGridName As String, ByVal SourceRowIndex As Integer)
        Dim dRow As DataRow = Nothing
        Try
            If dSData.Tables(pGridName) IsNot Nothing Then
                ' Only an existing index is accepted, so this never appends; with 3 rows, index 3
                ' does nothing.
                If dSData.Tables(pGridName).Rows.Count > SourceRowIndex Then
                    ' A new row is added, detached again, then reinserted at SourceRowIndex, so
                    ' the row that was there and all after it move down by one.
                    dSData.Tables(pGridName).Rows.Add()
                    dRow = dSData.Tables(pGridName).Rows(dSData.Tables(pGridName).Rows.Count - 1)
                    dSData.Tables(pGridName).Rows.RemoveAt(dSData.Tables(pGridName).Rows.Count - 1)
                    dSData.Tables(pGridName).Rows.InsertAt(dRow, SourceRowIndex)
                End If
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    Public Sub AddRowToDataset(ByVal pGridName As String, ByVal SourceRowIndex As Integer)
        Try
            If dSData.Tables(pGridName) IsNot Nothing Then
                If dSData.Tables(pGridName).Rows.Count > SourceRowIndex Then
                    Dim TempValue() As Object = dSData.Tables(pGridName).Rows(SourceRowIndex).ItemArray

                    ' The copy gets 0 in its first column and Nothing in its second, so it does
                    ' not repeat the source's values there; all other columns are copied.
                    TempValue(0) = 0
                    TempValue(1) = Nothing

                    dSData.Tables(pGridName).Rows.Add(TempValue)
                End If
            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    Public Sub ClearRowDataset(ByVal pGridName As String, ByVal SourceRowIndex As Integer)
        ' Exceptions here are dropped without a message, unlike the other methods.
        Try
            If dSData.Tables(pGridName) IsNot Nothing Then
                If dSData.Tables(pGridName).Rows.Count > SourceRowIndex Then
                    ' Every column, the first included, becomes DBNull, but the row stays in the
                    ' table.
                    For I As Integer = 0 To dSData.Tables(pGridName).Columns.Count - 1
                        dSData.Tables(pGridName).Rows(SourceRowIndex)(I) = DBNull.Value
                    Next
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    Public Sub GetCellData_Advance(ByVal RowIndex As Integer)
        Dim i As Integer

        Try
            If dSData.Tables("dgvAdvance") Is Nothing Then Exit Sub
            If dSData.Tables("dgvAdvance").Rows.Count > RowIndex Then

                ' Starts at column 1, so grid column 0 is not filled here; each cell reads the
                ' table column of the same name.
                For i = 1 To mfrm.dgvAdvance.Columns.Count - 1
                    Select Case mfrm.dgvAdvance.Columns(i).Name
                        Case "dgvColAmount"
                            If IsNumeric(dSData.Tables("dgvAdvance").Rows(RowIndex).Item(mfrm.dgvAdvance.Columns(i).Name)) Then
                                ' Two decimals without grouping, so 1234.5 shows as "1234.50"; a
                                ' non-numeric value shows "0.00".
                                mfrm.dgvAdvance.Item(i, RowIndex).Value = FormatNumber(dSData.Tables("dgvAdvance").Rows(RowIndex).Item(mfrm.dgvAdvance.Columns(i).Name), 2, TriState.True, TriState.False, TriState.False)
                            Else
                                mfrm.dgvAdvance.Item(i, RowIndex).Value = FormatNumber(0, 2, TriState.True, TriState.False, TriState.False)
                            End If
                        Case "dgvColDate"
                            ' Appending "" turns DBNull into text for IsDate.
                            If IsDate(dSData.Tables("dgvAdvance").Rows(RowIndex).Item(mfrm.dgvAdvance.Columns(i).Name) & "") Then
                                mfrm.dgvAdvance.Item(i, RowIndex).Value = CDate(dSData.Tables("dgvAdvance").Rows(RowIndex).Item(mfrm.dgvAdvance.Columns(i).Name) & "")
                            Else
                                mfrm.dgvAdvance.Item(i, RowIndex).Value = Nothing

                            End If
                        Case Else
                            mfrm.dgvAdvance.Item(i, RowIndex).Value = Trim(dSData.Tables("dgvAdvance").Rows(RowIndex).Item(mfrm.dgvAdvance.Columns(i).Name) & "")
                    End Select
                    ' A non-empty entry names a table column whose value goes into the cell's Tag.
                    If ArrAdvanceTagColumn(i) <> "" Then
                        mfrm.dgvAdvance.Item(i, RowIndex).tag = dSData.Tables("dgvAdvance").Rows(RowIndex).Item(ArrAdvanceTagColumn(i)) & ""
                    End If
                Next
                ' AcceptChanges after setting RowStatus keeps this marking from counting as a
                ' pending edit.
                dSData.Tables("dgvAdvance").Rows(RowIndex).Item("RowStatus") = 1
                dSData.Tables("dgvAdvance").Rows(RowIndex).AcceptChanges()
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try

    End Sub

End Class
