<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVisitReport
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.CmbLocation = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmbCompany = New System.Windows.Forms.ComboBox
        Me.TxtCPresent = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtAgent = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtAPresent = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtSubject = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtSynopsis = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtConclusion = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtAction = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TxtRecommendation = New System.Windows.Forms.TextBox
        Me.DTPDate = New System.Windows.Forms.DateTimePicker
        Me.DTPTime = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(470, 465)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'CmbLocation
        '
        Me.CmbLocation.FormattingEnabled = True
        Me.CmbLocation.Location = New System.Drawing.Point(103, 12)
        Me.CmbLocation.Name = "CmbLocation"
        Me.CmbLocation.Size = New System.Drawing.Size(235, 21)
        Me.CmbLocation.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Location"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(45, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Company"
        '
        'CmbCompany
        '
        Me.CmbCompany.FormattingEnabled = True
        Me.CmbCompany.Location = New System.Drawing.Point(103, 34)
        Me.CmbCompany.Name = "CmbCompany"
        Me.CmbCompany.Size = New System.Drawing.Size(235, 21)
        Me.CmbCompany.TabIndex = 3
        '
        'TxtCPresent
        '
        Me.TxtCPresent.Location = New System.Drawing.Point(103, 56)
        Me.TxtCPresent.Margin = New System.Windows.Forms.Padding(0)
        Me.TxtCPresent.Multiline = True
        Me.TxtCPresent.Name = "TxtCPresent"
        Me.TxtCPresent.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtCPresent.Size = New System.Drawing.Size(513, 39)
        Me.TxtCPresent.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(53, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Present"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(61, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Agent"
        '
        'TxtAgent
        '
        Me.TxtAgent.Location = New System.Drawing.Point(103, 96)
        Me.TxtAgent.Name = "TxtAgent"
        Me.TxtAgent.Size = New System.Drawing.Size(513, 21)
        Me.TxtAgent.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(53, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Present"
        '
        'TxtAPresent
        '
        Me.TxtAPresent.Location = New System.Drawing.Point(103, 118)
        Me.TxtAPresent.Multiline = True
        Me.TxtAPresent.Name = "TxtAPresent"
        Me.TxtAPresent.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtAPresent.Size = New System.Drawing.Size(513, 39)
        Me.TxtAPresent.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(54, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Subject"
        '
        'TxtSubject
        '
        Me.TxtSubject.Location = New System.Drawing.Point(103, 158)
        Me.TxtSubject.Name = "TxtSubject"
        Me.TxtSubject.Size = New System.Drawing.Size(513, 21)
        Me.TxtSubject.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(48, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Synopsis"
        '
        'TxtSynopsis
        '
        Me.TxtSynopsis.Location = New System.Drawing.Point(103, 180)
        Me.TxtSynopsis.Multiline = True
        Me.TxtSynopsis.Name = "TxtSynopsis"
        Me.TxtSynopsis.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtSynopsis.Size = New System.Drawing.Size(513, 159)
        Me.TxtSynopsis.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(39, 343)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Conclusion"
        '
        'TxtConclusion
        '
        Me.TxtConclusion.Location = New System.Drawing.Point(103, 340)
        Me.TxtConclusion.Multiline = True
        Me.TxtConclusion.Name = "TxtConclusion"
        Me.TxtConclusion.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtConclusion.Size = New System.Drawing.Size(513, 39)
        Me.TxtConclusion.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(60, 383)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Action"
        '
        'TxtAction
        '
        Me.TxtAction.Location = New System.Drawing.Point(103, 380)
        Me.TxtAction.Multiline = True
        Me.TxtAction.Name = "TxtAction"
        Me.TxtAction.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtAction.Size = New System.Drawing.Size(513, 39)
        Me.TxtAction.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 423)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Recommendation"
        '
        'TxtRecommendation
        '
        Me.TxtRecommendation.Location = New System.Drawing.Point(103, 420)
        Me.TxtRecommendation.Multiline = True
        Me.TxtRecommendation.Name = "TxtRecommendation"
        Me.TxtRecommendation.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtRecommendation.Size = New System.Drawing.Size(513, 39)
        Me.TxtRecommendation.TabIndex = 19
        '
        'DTPDate
        '
        Me.DTPDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPDate.Location = New System.Drawing.Point(380, 12)
        Me.DTPDate.Name = "DTPDate"
        Me.DTPDate.Size = New System.Drawing.Size(96, 21)
        Me.DTPDate.TabIndex = 21
        '
        'DTPTime
        '
        Me.DTPTime.CustomFormat = "HH:mm"
        Me.DTPTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DTPTime.Location = New System.Drawing.Point(519, 12)
        Me.DTPTime.Name = "DTPTime"
        Me.DTPTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DTPTime.ShowUpDown = True
        Me.DTPTime.Size = New System.Drawing.Size(97, 21)
        Me.DTPTime.TabIndex = 22
        Me.DTPTime.Value = New Date(2008, 2, 4, 0, 0, 0, 0)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(344, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Date"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(484, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Time"
        '
        'frmVisitReport
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(628, 506)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.DTPTime)
        Me.Controls.Add(Me.DTPDate)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtRecommendation)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtAction)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtConclusion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtSynopsis)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtSubject)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtAPresent)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtAgent)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtCPresent)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbCompany)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbLocation)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVisitReport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Visit Report"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents CmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbCompany As System.Windows.Forms.ComboBox
    Friend WithEvents TxtCPresent As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtAgent As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtAPresent As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtSynopsis As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtConclusion As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtAction As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtRecommendation As System.Windows.Forms.TextBox
    Friend WithEvents DTPDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
