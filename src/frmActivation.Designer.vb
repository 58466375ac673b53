<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActivation))
        Me.pnActivate = New System.Windows.Forms.Panel
        Me.txtbAck03 = New System.Windows.Forms.TextBox
        Me.txtbAck02 = New System.Windows.Forms.TextBox
        Me.txtbAck01 = New System.Windows.Forms.TextBox
        Me.txtbAck04 = New System.Windows.Forms.TextBox
        Me.txtuserKey = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblActivated = New System.Windows.Forms.Label
        Me.lblTrial = New System.Windows.Forms.Label
        Me.cmdANow = New System.Windows.Forms.Button
        Me.cmdALater = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CmdHelp = New System.Windows.Forms.Button
        Me.pnActivate.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnActivate
        '
        Me.pnActivate.Controls.Add(Me.txtbAck03)
        Me.pnActivate.Controls.Add(Me.txtbAck02)
        Me.pnActivate.Controls.Add(Me.txtbAck01)
        Me.pnActivate.Controls.Add(Me.txtbAck04)
        Me.pnActivate.Controls.Add(Me.txtuserKey)
        Me.pnActivate.Controls.Add(Me.Label9)
        Me.pnActivate.Controls.Add(Me.Label8)
        Me.pnActivate.Controls.Add(Me.Label7)
        Me.pnActivate.Controls.Add(Me.Label6)
        Me.pnActivate.Controls.Add(Me.Label5)
        Me.pnActivate.Controls.Add(Me.lblActivated)
        Me.pnActivate.Location = New System.Drawing.Point(220, 183)
        Me.pnActivate.Name = "pnActivate"
        Me.pnActivate.Size = New System.Drawing.Size(323, 66)
        Me.pnActivate.TabIndex = 0
        '
        'txtbAck03
        '
        Me.txtbAck03.Location = New System.Drawing.Point(204, 32)
        Me.txtbAck03.MaxLength = 4
        Me.txtbAck03.Name = "txtbAck03"
        Me.txtbAck03.Size = New System.Drawing.Size(47, 21)
        Me.txtbAck03.TabIndex = 2
        '
        'txtbAck02
        '
        Me.txtbAck02.Location = New System.Drawing.Point(146, 32)
        Me.txtbAck02.MaxLength = 4
        Me.txtbAck02.Name = "txtbAck02"
        Me.txtbAck02.Size = New System.Drawing.Size(47, 21)
        Me.txtbAck02.TabIndex = 1
        '
        'txtbAck01
        '
        Me.txtbAck01.Location = New System.Drawing.Point(88, 32)
        Me.txtbAck01.MaxLength = 4
        Me.txtbAck01.Name = "txtbAck01"
        Me.txtbAck01.Size = New System.Drawing.Size(47, 21)
        Me.txtbAck01.TabIndex = 0
        '
        'txtbAck04
        '
        Me.txtbAck04.Location = New System.Drawing.Point(264, 32)
        Me.txtbAck04.MaxLength = 4
        Me.txtbAck04.Name = "txtbAck04"
        Me.txtbAck04.Size = New System.Drawing.Size(47, 21)
        Me.txtbAck04.TabIndex = 3
        '
        'txtuserKey
        '
        Me.txtuserKey.BackColor = System.Drawing.SystemColors.Control
        Me.txtuserKey.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtuserKey.Location = New System.Drawing.Point(89, 11)
        Me.txtuserKey.MaxLength = 4
        Me.txtuserKey.Name = "txtuserKey"
        Me.txtuserKey.ReadOnly = True
        Me.txtuserKey.Size = New System.Drawing.Size(222, 14)
        Me.txtuserKey.TabIndex = 27
        Me.txtuserKey.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Activation Key"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(252, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "-"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(194, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(135, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "User Key"
        '
        'lblActivated
        '
        Me.lblActivated.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivated.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblActivated.Location = New System.Drawing.Point(12, 32)
        Me.lblActivated.Name = "lblActivated"
        Me.lblActivated.Size = New System.Drawing.Size(302, 21)
        Me.lblActivated.TabIndex = 26
        Me.lblActivated.Text = "TripTotal is Activated now"
        Me.lblActivated.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblActivated.Visible = False
        '
        'lblTrial
        '
        Me.lblTrial.AutoSize = True
        Me.lblTrial.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrial.Location = New System.Drawing.Point(12, 336)
        Me.lblTrial.Name = "lblTrial"
        Me.lblTrial.Size = New System.Drawing.Size(301, 13)
        Me.lblTrial.TabIndex = 25
        Me.lblTrial.Text = "NOTE: This Trial Installation is valid for 30 more days"
        '
        'cmdANow
        '
        Me.cmdANow.Location = New System.Drawing.Point(351, 308)
        Me.cmdANow.Name = "cmdANow"
        Me.cmdANow.Size = New System.Drawing.Size(85, 23)
        Me.cmdANow.TabIndex = 4
        Me.cmdANow.Text = "Activate Now"
        Me.cmdANow.UseVisualStyleBackColor = True
        '
        'cmdALater
        '
        Me.cmdALater.Location = New System.Drawing.Point(438, 308)
        Me.cmdALater.Name = "cmdALater"
        Me.cmdALater.Size = New System.Drawing.Size(89, 23)
        Me.cmdALater.TabIndex = 5
        Me.cmdALater.Text = "Activate Later"
        Me.cmdALater.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(226, 331)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'CmdHelp
        '
        Me.CmdHelp.Location = New System.Drawing.Point(259, 308)
        Me.CmdHelp.Name = "CmdHelp"
        Me.CmdHelp.Size = New System.Drawing.Size(85, 23)
        Me.CmdHelp.TabIndex = 26
        Me.CmdHelp.Text = "Help"
        Me.CmdHelp.UseVisualStyleBackColor = True
        Me.CmdHelp.Visible = False
        '
        'frmActivation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 367)
        Me.Controls.Add(Me.CmdHelp)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblTrial)
        Me.Controls.Add(Me.cmdALater)
        Me.Controls.Add(Me.cmdANow)
        Me.Controls.Add(Me.pnActivate)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActivation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activate BookTracker"
        Me.pnActivate.ResumeLayout(False)
        Me.pnActivate.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents pnActivate As System.Windows.Forms.Panel
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents cmdANow As System.Windows.Forms.Button
    Public WithEvents cmdALater As System.Windows.Forms.Button
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtbAck03 As System.Windows.Forms.TextBox
    Public WithEvents txtbAck02 As System.Windows.Forms.TextBox
    Public WithEvents txtbAck01 As System.Windows.Forms.TextBox
    Public WithEvents txtbAck04 As System.Windows.Forms.TextBox
    Public WithEvents lblTrial As System.Windows.Forms.Label
    Public WithEvents lblActivated As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents txtuserKey As System.Windows.Forms.TextBox
    Public WithEvents CmdHelp As System.Windows.Forms.Button
End Class
