' Handles events for a schedule form: it declares the menu, toolbar and grid-editing controls,
' lets callers enable or disable toolbar items by name, and receives the object that holds the
' form's data and lookup lists. Edits to the schedule text fields and the employee combo set that
' object's DataChange flag, unless blnExecute is set. The base currency combo treats its first
' entry as a request to add a currency. When the user leaves the combo or presses Enter, AddNew
' runs, the currency list is refilled and the new record is selected by its id.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient


Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form

    Public WithEvents CmbEmployee As System.Windows.Forms.ComboBox
    Public WithEvents ImgList As System.Windows.Forms.ImageList
    Public WithEvents tsbmRAdvance As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmRExchangeCurrenncy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmRExpenses As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmRFlight As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmRHotel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmRAppointments As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmRVisitReport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmRBalanceSummary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmPAdvance As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmPExchangeCurrenncy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmPExpenses As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmPFlight As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmPHotel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmPAppointments As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmPVisitReport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbmPBalanceSummary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsbFind As System.Windows.Forms.ToolStripButton
    Public WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Public WithEvents TCSchedule As System.Windows.Forms.TabControl
    Public WithEvents BTHelp As System.Windows.Forms.Button
    Public WithEvents cmsGrid As System.Windows.Forms.ContextMenuStrip
    Public WithEvents cmsTClear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsTCut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsTCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsTPaste As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents cmsTDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmsTInsert As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents cmbDgvGrid As System.Windows.Forms.ComboBox
    Private WithEvents TxtDgvGrid As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Default property keyed by the toolbar item's name, so frmSchedule("tsbDelete") = False
    ''' disables that item on ToolStrip1.
    ''' </summary>
    Default Public Property ButtonStatus(ByVal pButton As String) As Boolean
        Get
            Return ToolStrip1.Items(pButton).Enabled
        End Get
        Set(ByVal Value As Boolean)
            ToolStrip1.Items(pButton).Enabled = Value
        End Set
    End Property


    ''' <summary>
    ''' Only the assigned value is kept. It goes into ObjCls, the object that the handlers below
    ''' flag as changed and use for currency lookups and AddNew.
    ''' </summary>
    Public WriteOnly Property ClassObject(ByVal vNewValue As Object) As Object
        Set(ByVal value As Object)
            ObjCls = value
        End Set
    End Property

    Private Sub TxtText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSchNo.TextChanged, TxtEmpCode.TextChanged, TxtSchId.TextChanged, TxtNarration.TextChanged, CmbEmployee.TextChanged
        Try
            ' While blnExecute is set, text changes are not counted as user edits, so DataChange
            ' stays as it was.
            If Not blnExecute Then ObjCls.DataChange = True
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
            Exit Sub
        End Try
    End Sub

    Private Sub CmbBaseCurrency_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBaseCurrency.Leave
        Try
            Dim intSelect As Integer

            ' Index 0 is the add-new entry. Clearing the selection first means the combo ends with
            ' nothing chosen if no currency is added.
            If sender.SelectedIndex = 0 Then
                sender.SelectedIndex = -1

                intSelect = AddNew(ObjCls, sender, "Currency", True)

                ' A result of zero or less means nothing was added, so the handler stops and
                ' leaves the selection cleared.
                If Not intSelect > 0 Then Exit Sub
                ObjCls.FillComboBox("Currency")
                ' AddNew returns the new currency's id, and its position in ObjCls.ArrCurrency
                ' becomes the combo index. For example, if the new id is 17 and it sits at
                ' position 3, item 3 is selected. This relies on ArrCurrency being in the same
                ' order as the refilled combo items.
                sender.SelectedIndex = Array.IndexOf(ObjCls.ArrCurrency, intSelect)

                ' Adding and selecting a currency is an edit, so the record is marked as changed
                ' unless blnExecute is set.
                If Not blnExecute Then ObjCls.DataChange = True
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opening the list marks a mouse pick, so choosing "<Add New>" from it adds a currency.
    ''' </summary>
    Private Sub CmbBaseCurrency_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBaseCurrency.DropDown
        mDropDown = True
    End Sub

    Private Sub CmbBaseCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBaseCurrency.KeyDown
        Try
            ' Arrow keys signal keyboard navigation, so this clears the flag that opening the list
            ' sets.
            If e.KeyValue = Keys.Up Or e.KeyValue = Keys.Down Then
                mDropDown = False
            ElseIf e.KeyValue = Keys.Enter Then
                ' Enter runs the same add-new check as leaving the combo. The event args are
                ' passed as Nothing because the Leave handler does not read them.
                CmbBaseCurrency_Leave(sender, Nothing)
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

End Class
