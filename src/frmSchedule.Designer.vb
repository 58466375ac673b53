Partial Class frmSchedule
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSchedule))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuSchedule = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmNew = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmSave = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmImport = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TsmExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.TsmCut = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TsmDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmInsertRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMasterList = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmPersonalInformation = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmParameterList = New System.Windows.Forms.ToolStripMenuItem
        Me.TsmCurrencyList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuContents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.TsmAboutTripTotal = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbNew = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tsbPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbmRAdvance = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmRExchangeCurrenncy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmRExpenses = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmRFlight = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmRHotel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmRAppointments = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmRVisitReport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmRBalanceSummary = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbReport = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbmPAdvance = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmPExchangeCurrenncy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmPExpenses = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmPFlight = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmPHotel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmPAppointments = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmPVisitReport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbmPBalanceSummary = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton
        Me.tsbNext = New System.Windows.Forms.ToolStripButton
        Me.tsbFind = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBImport = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CmbEmployee = New System.Windows.Forms.ComboBox
        Me.TCSchedule = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.DGVAdvance = New System.Windows.Forms.DataGridView
        Me.cmsGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsTClear = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsTCut = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsTCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsTPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmsTDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsTInsert = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.dgvExchange = New System.Windows.Forms.DataGridView
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.ChkCash = New System.Windows.Forms.CheckBox
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ChkHide = New System.Windows.Forms.CheckBox
        Me.TxtNarration = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.dgvExpense = New System.Windows.Forms.DataGridView
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.dgvFlight = New System.Windows.Forms.DataGridView
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.dgvHotel = New System.Windows.Forms.DataGridView
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.dgvAppointment = New System.Windows.Forms.DataGridView
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.dgvVReport = New System.Windows.Forms.DataGridView
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.dgvCOH = New System.Windows.Forms.DataGridView
        Me.Label9 = New System.Windows.Forms.Label
        Me.dgvCustomer = New System.Windows.Forms.DataGridView
        Me.Label8 = New System.Windows.Forms.Label
        Me.CmbBaseCurrency = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtSchId = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtEmpCode = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.DTPSchTo = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.DTPSchFrom = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSchNo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.BTHelp = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TsmCheckforUpdates = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TCSchedule.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DGVAdvance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGrid.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvExchange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvExpense, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvFlight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgvHotel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgvAppointment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.dgvVReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCOH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSchedule, Me.mnuEdit, Me.mnuMasterList, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuSchedule
        '
        Me.mnuSchedule.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmNew, Me.TsmSave, Me.TsmSaveAs, Me.TsmImport, Me.ToolStripSeparator3, Me.TsmExit})
        Me.mnuSchedule.Name = "mnuSchedule"
        Me.mnuSchedule.Size = New System.Drawing.Size(62, 20)
        Me.mnuSchedule.Text = "&Schedule"
        '
        'TsmNew
        '
        Me.TsmNew.Name = "TsmNew"
        Me.TsmNew.Size = New System.Drawing.Size(152, 22)
        Me.TsmNew.Text = "New"
        '
        'TsmSave
        '
        Me.TsmSave.Name = "TsmSave"
        Me.TsmSave.Size = New System.Drawing.Size(152, 22)
        Me.TsmSave.Text = "Save"
        '
        'TsmSaveAs
        '
        Me.TsmSaveAs.Name = "TsmSaveAs"
        Me.TsmSaveAs.Size = New System.Drawing.Size(152, 22)
        Me.TsmSaveAs.Text = "Copy As"
        Me.TsmSaveAs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TsmImport
        '
        Me.TsmImport.Name = "TsmImport"
        Me.TsmImport.Size = New System.Drawing.Size(152, 22)
        Me.TsmImport.Text = "Import"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(149, 6)
        '
        'TsmExit
        '
        Me.TsmExit.Name = "TsmExit"
        Me.TsmExit.Size = New System.Drawing.Size(152, 22)
        Me.TsmExit.Text = "Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmClear, Me.ToolStripSeparator5, Me.TsmCut, Me.TsmCopy, Me.TsmPaste, Me.ToolStripSeparator4, Me.TsmDeleteRow, Me.TsmInsertRow})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'TsmClear
        '
        Me.TsmClear.Name = "TsmClear"
        Me.TsmClear.Size = New System.Drawing.Size(140, 22)
        Me.TsmClear.Text = "C&lear"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(137, 6)
        '
        'TsmCut
        '
        Me.TsmCut.Name = "TsmCut"
        Me.TsmCut.Size = New System.Drawing.Size(140, 22)
        Me.TsmCut.Text = "C&ut"
        '
        'TsmCopy
        '
        Me.TsmCopy.Name = "TsmCopy"
        Me.TsmCopy.Size = New System.Drawing.Size(140, 22)
        Me.TsmCopy.Text = "&Copy"
        '
        'TsmPaste
        '
        Me.TsmPaste.Name = "TsmPaste"
        Me.TsmPaste.Size = New System.Drawing.Size(140, 22)
        Me.TsmPaste.Text = "&Paste"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(137, 6)
        '
        'TsmDeleteRow
        '
        Me.TsmDeleteRow.Name = "TsmDeleteRow"
        Me.TsmDeleteRow.Size = New System.Drawing.Size(140, 22)
        Me.TsmDeleteRow.Text = "&Delete Row"
        '
        'TsmInsertRow
        '
        Me.TsmInsertRow.Name = "TsmInsertRow"
        Me.TsmInsertRow.Size = New System.Drawing.Size(140, 22)
        Me.TsmInsertRow.Text = "&Insert Row"
        '
        'mnuMasterList
        '
        Me.mnuMasterList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmPersonalInformation, Me.TsmParameterList, Me.TsmCurrencyList})
        Me.mnuMasterList.Name = "mnuMasterList"
        Me.mnuMasterList.Size = New System.Drawing.Size(71, 20)
        Me.mnuMasterList.Text = "&Master List"
        '
        'TsmPersonalInformation
        '
        Me.TsmPersonalInformation.Name = "TsmPersonalInformation"
        Me.TsmPersonalInformation.Size = New System.Drawing.Size(185, 22)
        Me.TsmPersonalInformation.Text = "&Personal Information"
        '
        'TsmParameterList
        '
        Me.TsmParameterList.Name = "TsmParameterList"
        Me.TsmParameterList.Size = New System.Drawing.Size(185, 22)
        Me.TsmParameterList.Text = "P&arameter List"
        '
        'TsmCurrencyList
        '
        Me.TsmCurrencyList.Name = "TsmCurrencyList"
        Me.TsmCurrencyList.Size = New System.Drawing.Size(185, 22)
        Me.TsmCurrencyList.Text = "&Currency List"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuContents, Me.mnuIndex, Me.mnuSearch, Me.ToolStripSeparator6, Me.TsmAboutTripTotal, Me.TsmCheckforUpdates})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuContents
        '
        Me.mnuContents.Name = "mnuContents"
        Me.mnuContents.Size = New System.Drawing.Size(174, 22)
        Me.mnuContents.Text = "Contents"
        '
        'mnuIndex
        '
        Me.mnuIndex.Name = "mnuIndex"
        Me.mnuIndex.Size = New System.Drawing.Size(174, 22)
        Me.mnuIndex.Text = "Index"
        '
        'mnuSearch
        '
        Me.mnuSearch.Name = "mnuSearch"
        Me.mnuSearch.Size = New System.Drawing.Size(174, 22)
        Me.mnuSearch.Text = "Search"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(171, 6)
        '
        'TsmAboutTripTotal
        '
        Me.TsmAboutTripTotal.Name = "TsmAboutTripTotal"
        Me.TsmAboutTripTotal.Size = New System.Drawing.Size(174, 22)
        Me.TsmAboutTripTotal.Text = "&About TripTotal"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsbSave, Me.tsbPrint, Me.tsbReport, Me.tsbDelete, Me.toolStripSeparator, Me.tsbPrevious, Me.tsbNext, Me.tsbFind, Me.toolStripSeparator1, Me.TSBImport, Me.HelpToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(792, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbNew
        '
        Me.tsbNew.Image = CType(resources.GetObject("tsbNew.Image"), System.Drawing.Image)
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(48, 22)
        Me.tsbNew.Text = "&New"
        '
        'tsbSave
        '
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(51, 22)
        Me.tsbSave.Text = "&Save"
        '
        'tsbPrint
        '
        Me.tsbPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbmRAdvance, Me.tsbmRExchangeCurrenncy, Me.tsbmRExpenses, Me.tsbmRFlight, Me.tsbmRHotel, Me.tsbmRAppointments, Me.tsbmRVisitReport, Me.tsbmRBalanceSummary})
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(58, 22)
        Me.tsbPrint.Text = "&Print"
        Me.tsbPrint.Visible = False
        '
        'tsbmRAdvance
        '
        Me.tsbmRAdvance.Name = "tsbmRAdvance"
        Me.tsbmRAdvance.Size = New System.Drawing.Size(185, 22)
        Me.tsbmRAdvance.Text = "Advance"
        '
        'tsbmRExchangeCurrenncy
        '
        Me.tsbmRExchangeCurrenncy.Name = "tsbmRExchangeCurrenncy"
        Me.tsbmRExchangeCurrenncy.Size = New System.Drawing.Size(185, 22)
        Me.tsbmRExchangeCurrenncy.Text = "Exchange Currenncy"
        '
        'tsbmRExpenses
        '
        Me.tsbmRExpenses.Name = "tsbmRExpenses"
        Me.tsbmRExpenses.Size = New System.Drawing.Size(185, 22)
        Me.tsbmRExpenses.Text = "Expenses"
        '
        'tsbmRFlight
        '
        Me.tsbmRFlight.Name = "tsbmRFlight"
        Me.tsbmRFlight.Size = New System.Drawing.Size(185, 22)
        Me.tsbmRFlight.Text = "Flight"
        '
        'tsbmRHotel
        '
        Me.tsbmRHotel.Name = "tsbmRHotel"
        Me.tsbmRHotel.Size = New System.Drawing.Size(185, 22)
        Me.tsbmRHotel.Text = "Hotel"
        '
        'tsbmRAppointments
        '
        Me.tsbmRAppointments.Name = "tsbmRAppointments"
        Me.tsbmRAppointments.Size = New System.Drawing.Size(185, 22)
        Me.tsbmRAppointments.Text = "Appointments"
        '
        'tsbmRVisitReport
        '
        Me.tsbmRVisitReport.Name = "tsbmRVisitReport"
        Me.tsbmRVisitReport.Size = New System.Drawing.Size(185, 22)
        Me.tsbmRVisitReport.Text = "Visit Report"
        '
        'tsbmRBalanceSummary
        '
        Me.tsbmRBalanceSummary.Name = "tsbmRBalanceSummary"
        Me.tsbmRBalanceSummary.Size = New System.Drawing.Size(185, 22)
        Me.tsbmRBalanceSummary.Text = "Balance Summary"
        '
        'tsbReport
        '
        Me.tsbReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbmPAdvance, Me.tsbmPExchangeCurrenncy, Me.tsbmPExpenses, Me.tsbmPFlight, Me.tsbmPHotel, Me.tsbmPAppointments, Me.tsbmPVisitReport, Me.tsbmPBalanceSummary})
        Me.tsbReport.Image = CType(resources.GetObject("tsbReport.Image"), System.Drawing.Image)
        Me.tsbReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReport.Name = "tsbReport"
        Me.tsbReport.Size = New System.Drawing.Size(69, 22)
        Me.tsbReport.Text = "&Report"
        '
        'tsbmPAdvance
        '
        Me.tsbmPAdvance.Name = "tsbmPAdvance"
        Me.tsbmPAdvance.Size = New System.Drawing.Size(179, 22)
        Me.tsbmPAdvance.Text = "Advance"
        '
        'tsbmPExchangeCurrenncy
        '
        Me.tsbmPExchangeCurrenncy.Name = "tsbmPExchangeCurrenncy"
        Me.tsbmPExchangeCurrenncy.Size = New System.Drawing.Size(179, 22)
        Me.tsbmPExchangeCurrenncy.Text = "Exchange Currency"
        '
        'tsbmPExpenses
        '
        Me.tsbmPExpenses.Name = "tsbmPExpenses"
        Me.tsbmPExpenses.Size = New System.Drawing.Size(179, 22)
        Me.tsbmPExpenses.Text = "Expenses"
        '
        'tsbmPFlight
        '
        Me.tsbmPFlight.Name = "tsbmPFlight"
        Me.tsbmPFlight.Size = New System.Drawing.Size(179, 22)
        Me.tsbmPFlight.Text = "Flight"
        '
        'tsbmPHotel
        '
        Me.tsbmPHotel.Name = "tsbmPHotel"
        Me.tsbmPHotel.Size = New System.Drawing.Size(179, 22)
        Me.tsbmPHotel.Text = "Hotel"
        '
        'tsbmPAppointments
        '
        Me.tsbmPAppointments.Name = "tsbmPAppointments"
        Me.tsbmPAppointments.Size = New System.Drawing.Size(179, 22)
        Me.tsbmPAppointments.Text = "Appointments"
        '
        'tsbmPVisitReport
        '
        Me.tsbmPVisitReport.Name = "tsbmPVisitReport"
        Me.tsbmPVisitReport.Size = New System.Drawing.Size(179, 22)
        Me.tsbmPVisitReport.Text = "Visit Report"
        '
        'tsbmPBalanceSummary
        '
        Me.tsbmPBalanceSummary.Name = "tsbmPBalanceSummary"
        Me.tsbmPBalanceSummary.Size = New System.Drawing.Size(179, 22)
        Me.tsbmPBalanceSummary.Text = "Balance Summary"
        '
        'tsbDelete
        '
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(58, 22)
        Me.tsbDelete.Text = "Delete"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPrevious
        '
        Me.tsbPrevious.Image = CType(resources.GetObject("tsbPrevious.Image"), System.Drawing.Image)
        Me.tsbPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.Size = New System.Drawing.Size(68, 22)
        Me.tsbPrevious.Text = "&Pre&vious"
        '
        'tsbNext
        '
        Me.tsbNext.Image = CType(resources.GetObject("tsbNext.Image"), System.Drawing.Image)
        Me.tsbNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(50, 22)
        Me.tsbNext.Text = "&Next"
        '
        'tsbFind
        '
        Me.tsbFind.Image = CType(resources.GetObject("tsbFind.Image"), System.Drawing.Image)
        Me.tsbFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFind.Name = "tsbFind"
        Me.tsbFind.Size = New System.Drawing.Size(60, 22)
        Me.tsbFind.Text = "Search"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TSBImport
        '
        Me.TSBImport.Image = My.Resources.Resources.import_16x16
        Me.TSBImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBImport.Name = "TSBImport"
        Me.TSBImport.Size = New System.Drawing.Size(59, 22)
        Me.TSBImport.Text = "Import"
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(48, 22)
        Me.HelpToolStripButton.Text = "Help"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.CmbEmployee)
        Me.Panel1.Controls.Add(Me.TCSchedule)
        Me.Panel1.Controls.Add(Me.dgvCOH)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.dgvCustomer)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.CmbBaseCurrency)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TxtSchId)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.TxtEmpCode)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.DTPSchTo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.DTPSchFrom)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtSchNo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 513)
        Me.Panel1.TabIndex = 0
        '
        'CmbEmployee
        '
        Me.CmbEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CmbEmployee.Enabled = False
        Me.CmbEmployee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEmployee.FormattingEnabled = True
        Me.CmbEmployee.Location = New System.Drawing.Point(8, 80)
        Me.CmbEmployee.MaxLength = 127
        Me.CmbEmployee.Name = "CmbEmployee"
        Me.CmbEmployee.Size = New System.Drawing.Size(135, 21)
        Me.CmbEmployee.TabIndex = 4
        '
        'TCSchedule
        '
        Me.TCSchedule.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TCSchedule.Controls.Add(Me.TabPage1)
        Me.TCSchedule.Controls.Add(Me.TabPage2)
        Me.TCSchedule.Controls.Add(Me.TabPage3)
        Me.TCSchedule.Controls.Add(Me.TabPage4)
        Me.TCSchedule.Controls.Add(Me.TabPage5)
        Me.TCSchedule.Controls.Add(Me.TabPage6)
        Me.TCSchedule.Controls.Add(Me.TabPage7)
        Me.TCSchedule.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpNavigator(Me.TCSchedule, System.Windows.Forms.HelpNavigator.Find)
        Me.TCSchedule.ImageList = Me.ImgList
        Me.TCSchedule.ItemSize = New System.Drawing.Size(50, 22)
        Me.TCSchedule.Location = New System.Drawing.Point(0, 132)
        Me.TCSchedule.Name = "TCSchedule"
        Me.TCSchedule.Padding = New System.Drawing.Point(15, 3)
        Me.TCSchedule.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TCSchedule.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.TCSchedule, True)
        Me.TCSchedule.Size = New System.Drawing.Size(792, 381)
        Me.TCSchedule.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TCSchedule.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DGVAdvance)
        Me.TabPage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(784, 351)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Advance"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DGVAdvance
        '
        Me.DGVAdvance.AllowUserToDeleteRows = False
        Me.DGVAdvance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGVAdvance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVAdvance.ContextMenuStrip = Me.cmsGrid
        Me.DGVAdvance.Location = New System.Drawing.Point(3, 3)
        Me.DGVAdvance.Name = "DGVAdvance"
        Me.DGVAdvance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DGVAdvance.RowHeadersVisible = False
        Me.DGVAdvance.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVAdvance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVAdvance.Size = New System.Drawing.Size(778, 349)
        Me.DGVAdvance.TabIndex = 0
        '
        'cmsGrid
        '
        Me.cmsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsTClear, Me.cmsTCut, Me.cmsTCopy, Me.cmsTPaste, Me.ToolStripSeparator2, Me.cmsTDelete, Me.cmsTInsert})
        Me.cmsGrid.Name = "cmsGrid"
        Me.cmsGrid.Size = New System.Drawing.Size(141, 142)
        '
        'cmsTClear
        '
        Me.cmsTClear.Name = "cmsTClear"
        Me.cmsTClear.Size = New System.Drawing.Size(140, 22)
        Me.cmsTClear.Text = "C&lear"
        '
        'cmsTCut
        '
        Me.cmsTCut.Name = "cmsTCut"
        Me.cmsTCut.Size = New System.Drawing.Size(140, 22)
        Me.cmsTCut.Text = "C&ut"
        '
        'cmsTCopy
        '
        Me.cmsTCopy.Name = "cmsTCopy"
        Me.cmsTCopy.Size = New System.Drawing.Size(140, 22)
        Me.cmsTCopy.Text = "&Copy"
        '
        'cmsTPaste
        '
        Me.cmsTPaste.Name = "cmsTPaste"
        Me.cmsTPaste.Size = New System.Drawing.Size(140, 22)
        Me.cmsTPaste.Text = "&Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(137, 6)
        '
        'cmsTDelete
        '
        Me.cmsTDelete.Name = "cmsTDelete"
        Me.cmsTDelete.Size = New System.Drawing.Size(140, 22)
        Me.cmsTDelete.Text = "&Delete Row"
        '
        'cmsTInsert
        '
        Me.cmsTInsert.Name = "cmsTInsert"
        Me.cmsTInsert.Size = New System.Drawing.Size(140, 22)
        Me.cmsTInsert.Text = "Insert Row"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvExchange)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(784, 351)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Exchange Currency"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvExchange
        '
        Me.dgvExchange.AllowUserToDeleteRows = False
        Me.dgvExchange.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvExchange.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExchange.ContextMenuStrip = Me.cmsGrid
        Me.dgvExchange.Location = New System.Drawing.Point(3, 3)
        Me.dgvExchange.Name = "dgvExchange"
        Me.dgvExchange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dgvExchange.RowHeadersVisible = False
        Me.dgvExchange.Size = New System.Drawing.Size(778, 345)
        Me.dgvExchange.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ChkCash)
        Me.TabPage3.Controls.Add(Me.txtTotal)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.ChkHide)
        Me.TabPage3.Controls.Add(Me.TxtNarration)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.dgvExpense)
        Me.TabPage3.ImageIndex = 2
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(784, 351)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Expenses"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ChkCash
        '
        Me.ChkCash.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkCash.AutoSize = True
        Me.ChkCash.Checked = True
        Me.ChkCash.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCash.Location = New System.Drawing.Point(169, 246)
        Me.ChkCash.Name = "ChkCash"
        Me.ChkCash.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkCash.Size = New System.Drawing.Size(169, 17)
        Me.ChkCash.TabIndex = 29
        Me.ChkCash.Text = "Print Payment Mode Summary"
        Me.ChkCash.UseVisualStyleBackColor = True
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(685, 246)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal.Size = New System.Drawing.Size(96, 21)
        Me.txtTotal.TabIndex = 28
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(617, 251)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Total in"
        '
        'ChkHide
        '
        Me.ChkHide.AllowDrop = True
        Me.ChkHide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkHide.AutoSize = True
        Me.ChkHide.Checked = True
        Me.ChkHide.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkHide.Location = New System.Drawing.Point(344, 247)
        Me.ChkHide.Name = "ChkHide"
        Me.ChkHide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkHide.Size = New System.Drawing.Size(155, 17)
        Me.ChkHide.TabIndex = 26
        Me.ChkHide.Text = "Print Only Used Categories"
        Me.ChkHide.UseVisualStyleBackColor = True
        '
        'TxtNarration
        '
        Me.TxtNarration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtNarration.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNarration.Location = New System.Drawing.Point(4, 270)
        Me.TxtNarration.Multiline = True
        Me.TxtNarration.Name = "TxtNarration"
        Me.TxtNarration.Size = New System.Drawing.Size(496, 74)
        Me.TxtNarration.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 247)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Narration"
        '
        'dgvExpense
        '
        Me.dgvExpense.AllowUserToDeleteRows = False
        Me.dgvExpense.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvExpense.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExpense.ContextMenuStrip = Me.cmsGrid
        Me.dgvExpense.Location = New System.Drawing.Point(3, 3)
        Me.dgvExpense.Name = "dgvExpense"
        Me.dgvExpense.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dgvExpense.RowHeadersVisible = False
        Me.dgvExpense.Size = New System.Drawing.Size(778, 238)
        Me.dgvExpense.TabIndex = 2
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvFlight)
        Me.TabPage4.ImageIndex = 3
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(784, 351)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Flight"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvFlight
        '
        Me.dgvFlight.AllowUserToDeleteRows = False
        Me.dgvFlight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvFlight.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFlight.ContextMenuStrip = Me.cmsGrid
        Me.dgvFlight.Location = New System.Drawing.Point(3, 3)
        Me.dgvFlight.Name = "dgvFlight"
        Me.dgvFlight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dgvFlight.RowHeadersVisible = False
        Me.dgvFlight.Size = New System.Drawing.Size(778, 345)
        Me.dgvFlight.TabIndex = 3
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgvHotel)
        Me.TabPage5.ImageIndex = 4
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(784, 351)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Hotel"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgvHotel
        '
        Me.dgvHotel.AllowUserToDeleteRows = False
        Me.dgvHotel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvHotel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHotel.ContextMenuStrip = Me.cmsGrid
        Me.dgvHotel.Location = New System.Drawing.Point(3, 3)
        Me.dgvHotel.Name = "dgvHotel"
        Me.dgvHotel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dgvHotel.RowHeadersVisible = False
        Me.dgvHotel.Size = New System.Drawing.Size(778, 345)
        Me.dgvHotel.TabIndex = 4
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.dgvAppointment)
        Me.TabPage6.ImageIndex = 5
        Me.TabPage6.Location = New System.Drawing.Point(4, 26)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(784, 351)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Appointments"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'dgvAppointment
        '
        Me.dgvAppointment.AllowUserToDeleteRows = False
        Me.dgvAppointment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvAppointment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAppointment.ContextMenuStrip = Me.cmsGrid
        Me.dgvAppointment.Location = New System.Drawing.Point(3, 3)
        Me.dgvAppointment.Name = "dgvAppointment"
        Me.dgvAppointment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dgvAppointment.RowHeadersVisible = False
        Me.dgvAppointment.Size = New System.Drawing.Size(778, 345)
        Me.dgvAppointment.TabIndex = 5
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.dgvVReport)
        Me.TabPage7.ImageIndex = 6
        Me.TabPage7.Location = New System.Drawing.Point(4, 26)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(784, 351)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Visit Report"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'dgvVReport
        '
        Me.dgvVReport.AllowUserToDeleteRows = False
        Me.dgvVReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvVReport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVReport.ContextMenuStrip = Me.cmsGrid
        Me.dgvVReport.Location = New System.Drawing.Point(3, 3)
        Me.dgvVReport.Name = "dgvVReport"
        Me.dgvVReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dgvVReport.RowHeadersVisible = False
        Me.dgvVReport.Size = New System.Drawing.Size(778, 345)
        Me.dgvVReport.TabIndex = 6
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "advance-reci.ico")
        Me.ImgList.Images.SetKeyName(1, "Exchange.ico")
        Me.ImgList.Images.SetKeyName(2, "dailyexp.ico")
        Me.ImgList.Images.SetKeyName(3, "flight.ico")
        Me.ImgList.Images.SetKeyName(4, "hotel.ico")
        Me.ImgList.Images.SetKeyName(5, "appointment.ico")
        Me.ImgList.Images.SetKeyName(6, "report.ico")
        '
        'dgvCOH
        '
        Me.dgvCOH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCOH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCOH.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCOH.Location = New System.Drawing.Point(609, 24)
        Me.dgvCOH.Name = "dgvCOH"
        Me.dgvCOH.ReadOnly = True
        Me.dgvCOH.RowHeadersVisible = False
        Me.dgvCOH.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvCOH.Size = New System.Drawing.Size(178, 102)
        Me.dgvCOH.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(611, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Cash On Hand"
        '
        'dgvCustomer
        '
        Me.dgvCustomer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCustomer.ColumnHeadersVisible = False
        Me.dgvCustomer.Location = New System.Drawing.Point(430, 24)
        Me.dgvCustomer.Name = "dgvCustomer"
        Me.dgvCustomer.RowHeadersVisible = False
        Me.dgvCustomer.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvCustomer.Size = New System.Drawing.Size(178, 102)
        Me.dgvCustomer.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(430, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Customer Name(s)"
        '
        'CmbBaseCurrency
        '
        Me.CmbBaseCurrency.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBaseCurrency.FormattingEnabled = True
        Me.CmbBaseCurrency.Location = New System.Drawing.Point(247, 80)
        Me.CmbBaseCurrency.MaxLength = 127
        Me.CmbBaseCurrency.Name = "CmbBaseCurrency"
        Me.CmbBaseCurrency.Size = New System.Drawing.Size(178, 21)
        Me.CmbBaseCurrency.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(247, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Base Currency"
        '
        'TxtSchId
        '
        Me.TxtSchId.Enabled = False
        Me.TxtSchId.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSchId.Location = New System.Drawing.Point(343, 29)
        Me.TxtSchId.MaxLength = 50
        Me.TxtSchId.Name = "TxtSchId"
        Me.TxtSchId.Size = New System.Drawing.Size(82, 21)
        Me.TxtSchId.TabIndex = 3
        Me.TxtSchId.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(343, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Schedule No"
        '
        'TxtEmpCode
        '
        Me.TxtEmpCode.Enabled = False
        Me.TxtEmpCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmpCode.Location = New System.Drawing.Point(149, 80)
        Me.TxtEmpCode.MaxLength = 50
        Me.TxtEmpCode.Name = "TxtEmpCode"
        Me.TxtEmpCode.Size = New System.Drawing.Size(96, 21)
        Me.TxtEmpCode.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(149, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Employee ID"
        '
        'DTPSchTo
        '
        Me.DTPSchTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPSchTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPSchTo.Location = New System.Drawing.Point(247, 29)
        Me.DTPSchTo.Name = "DTPSchTo"
        Me.DTPSchTo.Size = New System.Drawing.Size(93, 21)
        Me.DTPSchTo.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(247, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Period To"
        '
        'DTPSchFrom
        '
        Me.DTPSchFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPSchFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPSchFrom.Location = New System.Drawing.Point(149, 29)
        Me.DTPSchFrom.Name = "DTPSchFrom"
        Me.DTPSchFrom.Size = New System.Drawing.Size(96, 21)
        Me.DTPSchFrom.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(149, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Period From"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Employee Name"
        '
        'txtSchNo
        '
        Me.txtSchNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSchNo.Location = New System.Drawing.Point(5, 29)
        Me.txtSchNo.MaxLength = 127
        Me.txtSchNo.Name = "txtSchNo"
        Me.txtSchNo.Size = New System.Drawing.Size(142, 21)
        Me.txtSchNo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtSchNo, " Schedule Name ")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Schedule Name"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "E:\Projects\TripTotal2\TripTotal2\bin\Debug\Trip Total.chm"
        '
        'BTHelp
        '
        Me.HelpProvider1.SetHelpNavigator(Me.BTHelp, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.BTHelp.Location = New System.Drawing.Point(689, 9)
        Me.BTHelp.Name = "BTHelp"
        Me.HelpProvider1.SetShowHelp(Me.BTHelp, True)
        Me.BTHelp.Size = New System.Drawing.Size(50, 12)
        Me.BTHelp.TabIndex = 2
        Me.BTHelp.Text = "Button1"
        Me.BTHelp.UseVisualStyleBackColor = True
        Me.BTHelp.Visible = False
        '
        'TsmCheckforUpdates
        '
        Me.TsmCheckforUpdates.Name = "TsmCheckforUpdates"
        Me.TsmCheckforUpdates.Size = New System.Drawing.Size(174, 22)
        Me.TsmCheckforUpdates.Text = "Check for Updates"
        '
        'frmSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.BTHelp)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmSchedule"
        Me.Text = "TripTotal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TCSchedule.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DGVAdvance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGrid.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvExchange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.dgvExpense, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvFlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.dgvHotel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.dgvAppointment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.dgvVReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCOH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCustomer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
