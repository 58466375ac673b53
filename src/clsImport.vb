' Builds and shows a modal import dialog for one employee, whose id is stored in intEmpId before
' the form opens. Each of the form's two grids gets its columns from a pair of arrays. The first
' array gives each column's cell type and header, and the second gives its name and width. The
' form then gets a reference to this object through ClassObject, so its code can call back here
' while it is open. The function returns True only when the dialog closes with OK; otherwise,
' including after an error, it returns False, and the form is disposed.
Partial Public Class clsImport
    Private frm As Object
    Private dsImport As New DataSet
    Private intEmpId As Integer

    Public Sub disableControl()
        Try
            ' Starting at 1 leaves column index 0 editable, which is where the selection column is
            ' added first in arrangeImportGrid.
            For c As Integer = 1 To frm.DGV1.Columns.Count - 1
                frm.DGV1.Columns(c).ReadOnly = True
            Next
            ' dgvAction, dgvName and the four checkbox columns are not locked here, so the user
            ' can still edit them.
            frm.DGV2.Columns("dgvExist").ReadOnly = True
            frm.DGV2.Columns("dgvId").ReadOnly = True
            frm.DGV2.Columns("dgvName").ReadOnly = True
            frm.DGV2.Columns("dgvSname").ReadOnly = True
            frm.DGV2.Columns("dgvStatus").ReadOnly = True
        Catch
        End Try
    End Sub
    Public Function arrangeImportGrid(ByVal EmpId As Integer) As Boolean

        Try
            intEmpId = EmpId
            ' A new form is made on every call, and it is disposed in Finally, so it is never
            ' reused.
            frm = New frmImport

            ' Each row pairs with the same row in columnDetailsDGV1: (cell type, header) with
            ' (column name, width). Both arrays must keep the same order and length.
            Dim columnNamesDGV1(,) As String = {{"ColSelect", ""}, {"TextBox", "Schedule No."}, {"TextBox", "Schedule Name"}, {"TextBox", "From"}, {"TextBox", "To"}, {"TextBox", "Base Currency"}}
            Dim columnDetailsDGV1(,) As String = {{"dgvColSelect", ""}, {"dgvId", "75"}, {"dgvName", "100"}, {"dgvFrom", "75"}, {"dgvTo", "75"}, {"dgvCurrency", "75"}}
            ModCommon.addColumns(DirectCast(frm.DGV1, DataGridView), columnNamesDGV1, columnDetailsDGV1)
            frm.DGV1.Columns("dgvName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            frm.DGV1.RowHeadersVisible = False

            Dim columnNamesDGV2(,) As String = {{"TextBox", "Schedule No."}, {"TextBox", "Schedule Name"}, {"TextBox", "Schedule Name Exists"}, {"TextBox", "Mismatch"}, {"ComboBox", "Action"}, _
                                            {"TextBox", "Import As"}, _
                                            {"ColSelect", "Advance"}, {"ColSelect", "Exchange"}, {"ColSelect", "Expense"}, {"ColSelect", "Appointment"}}

            ' Same pairing as for DGV1: row i here names and sizes the column described by row i
            ' of columnNamesDGV2.
            Dim columnDetailsDGV2(,) As String = {{"dgvId", "65"}, {"dgvName", "95"}, {"dgvExist", "90"}, {"dgvStatus", "65"}, {"dgvAction", "80"}, _
                                            {"dgvSname", "95"}, {"dgvAdvance", "65"}, {"dgvExchange", "65"}, {"dgvExpense", "65"}, {"dgvAppointment", "70"}}

            ModCommon.addColumns(DirectCast(frm.DGV2, DataGridView), columnNamesDGV2, columnDetailsDGV2)
            ' Passing False includes "Overwrite" among the column's choices.
            LoadAction(frm.dgv2.columns("dgvAction"), False)
            frm.DGV2.RowHeadersVisible = False
            ' This must run after both addColumns calls, because it looks columns up by name.
            disableControl()
            frm.DGV2.Columns("dgvSname").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' --- Set selection color to column dgvStatus ---
            frm.dgv2.Columns("dgvStatus").DefaultCellStyle.SelectionBackColor = frm.DGV2.DefaultCellStyle.BackColor
            frm.dgv2.Columns("dgvStatus").DefaultCellStyle.SelectionForeColor = frm.DGV2.DefaultCellStyle.ForeColor

            frm.dgv2.Columns("dgvAdvance").DefaultCellStyle.SelectionBackColor = frm.DGV2.DefaultCellStyle.BackColor
            frm.dgv2.Columns("dgvExchange").DefaultCellStyle.SelectionBackColor = frm.DGV2.DefaultCellStyle.BackColor
            frm.dgv2.Columns("dgvExpense").DefaultCellStyle.SelectionBackColor = frm.DGV2.DefaultCellStyle.BackColor
            frm.dgv2.Columns("dgvAppointment").DefaultCellStyle.SelectionBackColor = frm.DGV2.DefaultCellStyle.BackColor

            ' This must be set before ShowDialog, because the form's code runs while the dialog is
            ' modal.
            frm.ClassObject = Me

            frm.ShowDialog(frmSchedule)
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ShowMessage(Err.Description, "Warning")
        Finally
            If frm IsNot Nothing Then frm.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' pCell is late-bound, so any object with an items collection works. pNew False gives Create
    ''' New, Overwrite, Skip; True gives Create New, Skip.
    ''' </summary>
    Public Sub LoadAction(ByVal pCell As Object, ByVal pNew As Boolean)
        Try
            ' Clearing first stops the options from duplicating when this is called again on the
            ' same column.
            pCell.items.clear()
            pCell.items.add("Create New")
            If pNew = False Then
                pCell.items.add("Overwrite")
            End If
            pCell.items.add("Skip")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
