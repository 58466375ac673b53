<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DEntryMaster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.lblCompanyNm = New System.Windows.Forms.Label()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.TxtRate = New System.Windows.Forms.TextBox()
        Me.ChkDefault = New System.Windows.Forms.CheckBox()
        Me.CmbGroup = New System.Windows.Forms.ComboBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.CmbCompany = New System.Windows.Forms.ComboBox()
        Me.Txtdescription = New System.Windows.Forms.TextBox()
        Me.lblTelNo = New System.Windows.Forms.Label()
        Me.TxtTelNo = New System.Windows.Forms.TextBox()
        Me.lblMobile = New System.Windows.Forms.Label()
        Me.TxtMobile = New System.Windows.Forms.TextBox()
        Me.lblCtrEnter = New System.Windows.Forms.Label()
        Me.lblCtrEnter1 = New System.Windows.Forms.Label()
        Me.CNetHelpProvider = New System.Windows.Forms.HelpProvider()
        Me.chktocash = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.CNetHelpProvider.SetHelpKeyword(Me.TableLayoutPanel1, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_TableLayoutPanel1")
        Me.CNetHelpProvider.SetHelpNavigator(Me.TableLayoutPanel1, System.Windows.Forms.HelpNavigator.Topic)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(192, 151)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.CNetHelpProvider.SetShowHelp(Me.TableLayoutPanel1, True)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CNetHelpProvider.SetHelpKeyword(Me.OK_Button, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_OK_Button")
        Me.CNetHelpProvider.SetHelpNavigator(Me.OK_Button, System.Windows.Forms.HelpNavigator.Topic)
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.CNetHelpProvider.SetShowHelp(Me.OK_Button, True)
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CNetHelpProvider.SetHelpKeyword(Me.Cancel_Button, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_Cancel_Button")
        Me.CNetHelpProvider.SetHelpNavigator(Me.Cancel_Button, System.Windows.Forms.HelpNavigator.Topic)
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.CNetHelpProvider.SetShowHelp(Me.Cancel_Button, True)
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TxtName
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.TxtName, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_TxtName")
        Me.CNetHelpProvider.SetHelpNavigator(Me.TxtName, System.Windows.Forms.HelpNavigator.Topic)
        Me.TxtName.Location = New System.Drawing.Point(109, 16)
        Me.TxtName.MaxLength = 3
        Me.TxtName.Name = "TxtName"
        Me.CNetHelpProvider.SetShowHelp(Me.TxtName, True)
        Me.TxtName.Size = New System.Drawing.Size(228, 21)
        Me.TxtName.TabIndex = 0
        '
        'lblCompanyNm
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.lblCompanyNm, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_lblCompanyNm")
        Me.CNetHelpProvider.SetHelpNavigator(Me.lblCompanyNm, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblCompanyNm.Location = New System.Drawing.Point(9, 19)
        Me.lblCompanyNm.Name = "lblCompanyNm"
        Me.CNetHelpProvider.SetShowHelp(Me.lblCompanyNm, True)
        Me.lblCompanyNm.Size = New System.Drawing.Size(94, 15)
        Me.lblCompanyNm.TabIndex = 2
        Me.lblCompanyNm.Text = "Company Name"
        Me.lblCompanyNm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRate
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.lblRate, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_lblRate")
        Me.CNetHelpProvider.SetHelpNavigator(Me.lblRate, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblRate.Location = New System.Drawing.Point(21, 45)
        Me.lblRate.Name = "lblRate"
        Me.CNetHelpProvider.SetShowHelp(Me.lblRate, True)
        Me.lblRate.Size = New System.Drawing.Size(82, 13)
        Me.lblRate.TabIndex = 4
        Me.lblRate.Text = "Rate"
        Me.lblRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRate
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.TxtRate, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_TxtRate")
        Me.CNetHelpProvider.SetHelpNavigator(Me.TxtRate, System.Windows.Forms.HelpNavigator.Topic)
        Me.TxtRate.Location = New System.Drawing.Point(109, 42)
        Me.TxtRate.Name = "TxtRate"
        Me.CNetHelpProvider.SetShowHelp(Me.TxtRate, True)
        Me.TxtRate.Size = New System.Drawing.Size(106, 21)
        Me.TxtRate.TabIndex = 1
        '
        'ChkDefault
        '
        Me.ChkDefault.AutoSize = True
        Me.CNetHelpProvider.SetHelpKeyword(Me.ChkDefault, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_ChkDefault")
        Me.CNetHelpProvider.SetHelpNavigator(Me.ChkDefault, System.Windows.Forms.HelpNavigator.Topic)
        Me.ChkDefault.Location = New System.Drawing.Point(228, 43)
        Me.ChkDefault.Name = "ChkDefault"
        Me.CNetHelpProvider.SetShowHelp(Me.ChkDefault, True)
        Me.ChkDefault.Size = New System.Drawing.Size(100, 17)
        Me.ChkDefault.TabIndex = 2
        Me.ChkDefault.Text = "Home Currency"
        Me.ChkDefault.UseVisualStyleBackColor = True
        '
        'CmbGroup
        '
        Me.CmbGroup.FormattingEnabled = True
        Me.CNetHelpProvider.SetHelpKeyword(Me.CmbGroup, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_CmbGroup")
        Me.CNetHelpProvider.SetHelpNavigator(Me.CmbGroup, System.Windows.Forms.HelpNavigator.Topic)
        Me.CmbGroup.Location = New System.Drawing.Point(109, 43)
        Me.CmbGroup.Name = "CmbGroup"
        Me.CNetHelpProvider.SetShowHelp(Me.CmbGroup, True)
        Me.CmbGroup.Size = New System.Drawing.Size(228, 21)
        Me.CmbGroup.TabIndex = 3
        '
        'lblCompany
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.lblCompany, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_lblCompany")
        Me.CNetHelpProvider.SetHelpNavigator(Me.lblCompany, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblCompany.Location = New System.Drawing.Point(21, 72)
        Me.lblCompany.Name = "lblCompany"
        Me.CNetHelpProvider.SetShowHelp(Me.lblCompany, True)
        Me.lblCompany.Size = New System.Drawing.Size(82, 13)
        Me.lblCompany.TabIndex = 7
        Me.lblCompany.Text = "Company"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbCompany
        '
        Me.CmbCompany.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbCompany.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbCompany.FormattingEnabled = True
        Me.CNetHelpProvider.SetHelpKeyword(Me.CmbCompany, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_CmbCompany")
        Me.CNetHelpProvider.SetHelpNavigator(Me.CmbCompany, System.Windows.Forms.HelpNavigator.Topic)
        Me.CmbCompany.Location = New System.Drawing.Point(109, 70)
        Me.CmbCompany.Name = "CmbCompany"
        Me.CNetHelpProvider.SetShowHelp(Me.CmbCompany, True)
        Me.CmbCompany.Size = New System.Drawing.Size(228, 21)
        Me.CmbCompany.TabIndex = 4
        '
        'Txtdescription
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.Txtdescription, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_Txtdescription")
        Me.CNetHelpProvider.SetHelpNavigator(Me.Txtdescription, System.Windows.Forms.HelpNavigator.Topic)
        Me.Txtdescription.Location = New System.Drawing.Point(109, 71)
        Me.Txtdescription.MaxLength = 150
        Me.Txtdescription.Multiline = True
        Me.Txtdescription.Name = "Txtdescription"
        Me.CNetHelpProvider.SetShowHelp(Me.Txtdescription, True)
        Me.Txtdescription.Size = New System.Drawing.Size(228, 46)
        Me.Txtdescription.TabIndex = 5
        '
        'lblTelNo
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.lblTelNo, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_lblTelNo")
        Me.CNetHelpProvider.SetHelpNavigator(Me.lblTelNo, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblTelNo.Location = New System.Drawing.Point(21, 100)
        Me.lblTelNo.Name = "lblTelNo"
        Me.CNetHelpProvider.SetShowHelp(Me.lblTelNo, True)
        Me.lblTelNo.Size = New System.Drawing.Size(82, 13)
        Me.lblTelNo.TabIndex = 11
        Me.lblTelNo.Text = "Tel. No"
        Me.lblTelNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTelNo
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.TxtTelNo, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_TxtTelNo")
        Me.CNetHelpProvider.SetHelpNavigator(Me.TxtTelNo, System.Windows.Forms.HelpNavigator.Topic)
        Me.TxtTelNo.Location = New System.Drawing.Point(109, 97)
        Me.TxtTelNo.MaxLength = 75
        Me.TxtTelNo.Name = "TxtTelNo"
        Me.CNetHelpProvider.SetShowHelp(Me.TxtTelNo, True)
        Me.TxtTelNo.Size = New System.Drawing.Size(228, 21)
        Me.TxtTelNo.TabIndex = 6
        '
        'lblMobile
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.lblMobile, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_lblMobile")
        Me.CNetHelpProvider.SetHelpNavigator(Me.lblMobile, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblMobile.Location = New System.Drawing.Point(12, 126)
        Me.lblMobile.Name = "lblMobile"
        Me.CNetHelpProvider.SetShowHelp(Me.lblMobile, True)
        Me.lblMobile.Size = New System.Drawing.Size(91, 18)
        Me.lblMobile.TabIndex = 13
        Me.lblMobile.Text = "Mobile"
        Me.lblMobile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMobile
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.TxtMobile, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_TxtMobile")
        Me.CNetHelpProvider.SetHelpNavigator(Me.TxtMobile, System.Windows.Forms.HelpNavigator.Topic)
        Me.TxtMobile.Location = New System.Drawing.Point(109, 123)
        Me.TxtMobile.Name = "TxtMobile"
        Me.CNetHelpProvider.SetShowHelp(Me.TxtMobile, True)
        Me.TxtMobile.Size = New System.Drawing.Size(228, 21)
        Me.TxtMobile.TabIndex = 7
        '
        'lblCtrEnter
        '
        Me.lblCtrEnter.AutoSize = True
        Me.CNetHelpProvider.SetHelpKeyword(Me.lblCtrEnter, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_lblCtrEnter")
        Me.CNetHelpProvider.SetHelpNavigator(Me.lblCtrEnter, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblCtrEnter.Location = New System.Drawing.Point(9, 165)
        Me.lblCtrEnter.Name = "lblCtrEnter"
        Me.CNetHelpProvider.SetShowHelp(Me.lblCtrEnter, True)
        Me.lblCtrEnter.Size = New System.Drawing.Size(0, 13)
        Me.lblCtrEnter.TabIndex = 14
        Me.lblCtrEnter.Visible = False
        '
        'lblCtrEnter1
        '
        Me.CNetHelpProvider.SetHelpKeyword(Me.lblCtrEnter1, "TripTotal2_Form_DEntryMaster.htm#DEntryMaster_lblCtrEnter1")
        Me.CNetHelpProvider.SetHelpNavigator(Me.lblCtrEnter1, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblCtrEnter1.Location = New System.Drawing.Point(3, 85)
        Me.lblCtrEnter1.Name = "lblCtrEnter1"
        Me.CNetHelpProvider.SetShowHelp(Me.lblCtrEnter1, True)
        Me.lblCtrEnter1.Size = New System.Drawing.Size(100, 33)
        Me.lblCtrEnter1.TabIndex = 15
        Me.lblCtrEnter1.Text = "[Press Ctrl+Enter to go to next line]"
        Me.lblCtrEnter1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCtrEnter1.Visible = False
        '
        'CNetHelpProvider
        '
        Me.CNetHelpProvider.HelpNamespace = "TripTotal2.chm"
        '
        'chktocash
        '
        Me.chktocash.AutoSize = True
        Me.chktocash.Location = New System.Drawing.Point(15, 150)
        Me.chktocash.Name = "chktocash"
        Me.chktocash.Size = New System.Drawing.Size(127, 17)
        Me.chktocash.TabIndex = 16
        Me.chktocash.Text = "Effect Cash On Hand"
        Me.chktocash.UseVisualStyleBackColor = True
        '
        'DEntryMaster
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(350, 192)
        Me.Controls.Add(Me.chktocash)
        Me.Controls.Add(Me.lblCtrEnter1)
        Me.Controls.Add(Me.lblCtrEnter)
        Me.Controls.Add(Me.lblMobile)
        Me.Controls.Add(Me.TxtMobile)
        Me.Controls.Add(Me.lblTelNo)
        Me.Controls.Add(Me.TxtTelNo)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.CmbCompany)
        Me.Controls.Add(Me.ChkDefault)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.TxtRate)
        Me.Controls.Add(Me.lblCompanyNm)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.CmbGroup)
        Me.Controls.Add(Me.Txtdescription)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.CNetHelpProvider.SetHelpKeyword(Me, "TripTotal2_Form_DEntryMaster.htm")
        Me.CNetHelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DEntryMaster"
        Me.CNetHelpProvider.SetShowHelp(Me, True)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Company Master"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyNm As System.Windows.Forms.Label
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents TxtRate As System.Windows.Forms.TextBox
    Friend WithEvents ChkDefault As System.Windows.Forms.CheckBox
    Friend WithEvents CmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents CmbCompany As System.Windows.Forms.ComboBox
    Friend WithEvents Txtdescription As System.Windows.Forms.TextBox
    Friend WithEvents lblTelNo As System.Windows.Forms.Label
    Friend WithEvents TxtTelNo As System.Windows.Forms.TextBox
    Friend WithEvents lblMobile As System.Windows.Forms.Label
    Friend WithEvents TxtMobile As System.Windows.Forms.TextBox
    Friend WithEvents lblCtrEnter As System.Windows.Forms.Label
    Friend WithEvents lblCtrEnter1 As System.Windows.Forms.Label
    Friend WithEvents CNetHelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents chktocash As System.Windows.Forms.CheckBox
End Class
