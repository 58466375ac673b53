''' <summary>
''' Grid column for the "Date" kind of ModCommon.addColumns. The cells hold DateTime values,
''' shown in the short date pattern and edited with a date picker.
''' </summary>
Public Class CalendarColumn
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New CalendarCell(False))
        Me.DefaultCellStyle.Format = CalendarCell.DateFormat(False)
    End Sub
End Class

''' <summary>
''' Grid column for the "DateTime" kind of ModCommon.addColumns: as CalendarColumn, with the
''' short time after the date.
''' </summary>
Public Class CalendarWithTimeColumn
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New CalendarCell(True))
        Me.DefaultCellStyle.Format = CalendarCell.DateFormat(True)
    End Sub
End Class

''' <summary>
''' The cell of both calendar columns. ShowTime says whether the time is shown and edited.
''' A cell may also hold text (the visit-report dialog writes the date as text); any value that
''' IsDate accepts is shown and edited as a date, anything else shows as it is.
''' </summary>
Public Class CalendarCell
    Inherits DataGridViewTextBoxCell

    Public ShowTime As Boolean = False

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal pShowTime As Boolean)
        MyBase.New()
        ShowTime = pShowTime
    End Sub

    ''' <summary> The program's short date pattern, with the short time pattern when pShowTime. </summary>
    Public Shared Function DateFormat(ByVal pShowTime As Boolean) As String
        If pShowTime Then
            Return My.Application.Culture.DateTimeFormat.ShortDatePattern & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern
        Else
            Return My.Application.Culture.DateTimeFormat.ShortDatePattern
        End If
    End Function

    ' New rows are made by cloning the template, so ShowTime must be copied.
    Public Overrides Function Clone() As Object
        Dim objCell As CalendarCell = MyBase.Clone()
        objCell.ShowTime = ShowTime
        Return objCell
    End Function

    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(CalendarEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            Return GetType(DateTime)
        End Get
    End Property

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        ' On .NET the base call places the editing control in the grid's editing panel. Mono's
        ' text box cell would swap its own text box in instead (its grid has already placed this
        ' control), so there the call is skipped.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        End If
        Dim ctl As CalendarEditingControl = TryCast(DataGridView.EditingControl, CalendarEditingControl)
        If ctl IsNot Nothing Then ctl.SetValue(GetValue(rowIndex), ShowTime)
    End Sub

    Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As System.ComponentModel.TypeConverter, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
        If IsDate(value) Then
            Return Format(CDate(value), DateFormat(ShowTime))
        End If
        Return value & ""
    End Function

    Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal valueTypeConverter As System.ComponentModel.TypeConverter) As Object
        If IsDate(formattedValue) Then
            Return CDate(formattedValue)
        End If
        Return Nothing
    End Function
End Class

''' <summary>
''' The date picker shown while a calendar cell is edited. The grid keeps one editing control
''' per type, so the date or date-and-time format is set each time a cell is taken into edit.
''' </summary>
Public Class CalendarEditingControl
    Inherits DateTimePicker
    Implements IDataGridViewEditingControl

    Private dataGridViewControl As DataGridView
    Private valueIsChanged As Boolean = False
    Private rowIndexNum As Integer
    Private blnLoading As Boolean = False
    Private blnWasEmpty As Boolean = False

    Public Sub New()
        Me.Format = DateTimePickerFormat.Short
    End Sub

    ''' <summary>
    ''' Shows the cell's value. An empty cell starts at today (and the current time), and that
    ''' date is kept if the user leaves the cell without changing it.
    ''' </summary>
    Public Sub SetValue(ByVal pValue As Object, ByVal pShowTime As Boolean)
        blnLoading = True
        Try
            Me.Format = DateTimePickerFormat.Custom
            Me.CustomFormat = CalendarCell.DateFormat(pShowTime)
            blnWasEmpty = Not IsDate(pValue)
            If blnWasEmpty Then
                Me.Value = IIf(pShowTime, Now, Today)
            Else
                Me.Value = CDate(pValue)
            End If
        Finally
            blnLoading = False
        End Try
        valueIsChanged = False
    End Sub

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            Return Me.Value.ToString(Me.CustomFormat)
        End Get
        Set(ByVal value As Object)
            If IsDate(value) Then
                Me.Value = CDate(value)
            End If
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return EditingControlFormattedValue
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.Font = dataGridViewCellStyle.Font
        Me.CalendarForeColor = dataGridViewCellStyle.ForeColor
        Me.CalendarMonthBackground = dataGridViewCellStyle.BackColor
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return rowIndexNum
        End Get
        Set(ByVal value As Integer)
            rowIndexNum = value
        End Set
    End Property

    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' The picker keeps the keys it moves and changes its fields with.
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                Return True
            Case Else
                Return Not dataGridViewWantsInputKey
        End Select
    End Function

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        ' An empty cell taken into edit keeps the date shown unless the user changes it.
        If blnWasEmpty And dataGridViewControl IsNot Nothing Then
            blnWasEmpty = False
            valueIsChanged = True
            dataGridViewControl.NotifyCurrentCellDirty(True)
        End If
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return dataGridViewControl
        End Get
        Set(ByVal value As DataGridView)
            dataGridViewControl = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            valueIsChanged = value
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        ' Tell the grid the cell changed, so the new date is committed.
        If Not blnLoading Then
            valueIsChanged = True
            If dataGridViewControl IsNot Nothing Then dataGridViewControl.NotifyCurrentCellDirty(True)
        End If
        MyBase.OnValueChanged(eventargs)
    End Sub
End Class
