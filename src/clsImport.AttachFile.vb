' Loads an XML export into a DataSet, lists its Schedules rows in the form's first grid, then
' copies the rows the user ticked into the second grid and passes each one to getData and
' createNew before finish runs. attachFile must run first, because mapScedule builds the second
' grid only from the first grid's contents. Both methods share dsImport and frm, show errors in
' message boxes and return True only when they succeed.
Imports System
Imports System.IO
Imports s = TripTotal.clsStatic
Imports System.Data
Imports System.Data.Odbc

Partial Public Class clsImport
    Public Function attachFile(ByVal strFilePath As String) As Boolean
        attachFile = False
        Dim intRowCount As Integer
        Try
            ' A read error is swallowed here, so the new, empty DataSet then lacks a Schedules
            ' table and the check below reports the file as unsupported.
            dsImport = New DataSet()
            dsImport.ReadXml(strFilePath, XmlReadMode.Auto)
        Catch ex As Exception

        End Try
        Try
            frm.DGV1.Rows.Clear()
            If dsImport Is Nothing Then
                frm.Label3.Text = "No Records Found."
                Exit Function
            End If
            If dsImport.Tables.Item("Schedules") Is Nothing Then
                MsgBox("The file is not supported.")
                Exit Function
            End If
            ' All rows are added in one call so the loop can fill them by index, and turning off
            ' the placeholder row keeps the grid's row count equal to the imported count.
            frm.DGV1.Rows.Add(dsImport.Tables.Item("Schedules").Rows.Count)
            frm.DGV1.AllowUserToAddRows = False
            For intRowCount = 0 To dsImport.Tables.Item("Schedules").Rows.Count - 1 Step 1
                frm.DGV1.Item("dgvId", intRowCount).Value = dsImport.Tables.Item("Schedules").Rows(intRowCount).Item("Sch_Id")
                frm.DGV1.Item("dgvName", intRowCount).Value = dsImport.Tables.Item("Schedules").Rows(intRowCount).Item("Sch_Name")
                ' Only the date part is kept, shown in the application culture's short date
                ' pattern.
                frm.DGV1.Item("dgvFrom", intRowCount).Value = Format(CDate(dsImport.Tables.Item("Schedules").Rows(intRowCount).Item("Sch_From")).Date, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString())
                frm.DGV1.Item("dgvTo", intRowCount).Value = Format(CDate(dsImport.Tables.Item("Schedules").Rows(intRowCount).Item("Sch_To")).Date, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString())
                frm.DGV1.Item("dgvCurrency", intRowCount).Value = dsImport.Tables.Item("Schedules").Rows(intRowCount).Item("Curr_Name")
            Next
            attachFile = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Public Function mapScedule() As Boolean
        Dim intRowCount2 As Integer, intRowCount3 As Integer, intNewSch As Integer = 0
        mapScedule = False
        Try
            frm.DGV2.AllowUserToAddRows = True
            frm.DGV2.Rows.Clear()
            ' The first pass only counts ticked rows so DGV2 can be sized in one call; for
            ' example, five rows with two ticked give 2.
            For intRowCount2 = 0 To (frm.DGV1.Rows.Count - 1)
                If frm.DGV1.Item("dgvColSelect", intRowCount2).Value = True Then
                    intNewSch = intNewSch + 1
                End If
            Next
            If intNewSch > 0 Then
                frm.DGV2.Rows.Add(intNewSch)
                frm.DGV2.AllowUserToAddRows = False
                ' The counter is reused as the DGV2 write index, so ticked rows fill rows 0, 1 and
                ' onward with no gaps.
                intNewSch = 0
                For intRowCount2 = 0 To (frm.DGV1.Rows.Count - 1)
                    If frm.DGV1.Item("dgvColSelect", intRowCount2).Value = True Then
                        frm.DGV2.Item("dgvId", intNewSch).Value = frm.DGV1.Item("dgvId", intRowCount2).Value
                        frm.DGV2.Item("dgvName", intNewSch).Value = frm.DGV1.Item("dgvName", intRowCount2).Value
                        ' The name is trimmed before lookup, and getData's result is passed to
                        ' createNew together with this DGV2 row index.
                        intRowCount3 = getData(Trim(frm.DGV2.Item("dgvName", intNewSch).Value), intNewSch)
                        createNew(intRowCount3, intNewSch) '' Create new schedule information
                        intNewSch = intNewSch + 1
                    End If
                Next
                ' finish runs once, after every ticked row has been handled.
                finish()
                mapScedule = True
            Else
                MsgBox("Select at least one record to proceed.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
End Class
