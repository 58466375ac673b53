<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdate))
        Me.PnChecking = New System.Windows.Forms.Panel
        Me.PBar = New System.Windows.Forms.ProgressBar
        Me.lblLabel = New System.Windows.Forms.Label
        Me.BTCancel = New System.Windows.Forms.Button
        Me.BTUpdate = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PnChecking.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnChecking
        '
        Me.PnChecking.Controls.Add(Me.PBar)
        Me.PnChecking.Controls.Add(Me.lblLabel)
        Me.PnChecking.Location = New System.Drawing.Point(12, 12)
        Me.PnChecking.Name = "PnChecking"
        Me.PnChecking.Size = New System.Drawing.Size(369, 79)
        Me.PnChecking.TabIndex = 3
        '
        'PBar
        '
        Me.PBar.Location = New System.Drawing.Point(25, 34)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(332, 17)
        Me.PBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar.TabIndex = 4
        '
        'lblLabel
        '
        Me.lblLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel.Location = New System.Drawing.Point(22, 18)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(344, 51)
        Me.lblLabel.TabIndex = 3
        Me.lblLabel.Text = "Checking TripTotal Updates..."
        '
        'BTCancel
        '
        Me.BTCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTCancel.Location = New System.Drawing.Point(321, 97)
        Me.BTCancel.Name = "BTCancel"
        Me.BTCancel.Size = New System.Drawing.Size(78, 25)
        Me.BTCancel.TabIndex = 5
        Me.BTCancel.Text = "&Cancel"
        Me.BTCancel.UseVisualStyleBackColor = True
        '
        'BTUpdate
        '
        Me.BTUpdate.Location = New System.Drawing.Point(188, 97)
        Me.BTUpdate.Name = "BTUpdate"
        Me.BTUpdate.Size = New System.Drawing.Size(127, 25)
        Me.BTUpdate.TabIndex = 6
        Me.BTUpdate.Text = "&Download and Install"
        Me.BTUpdate.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'frmUpdate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.BTCancel
        Me.ClientSize = New System.Drawing.Size(405, 130)
        Me.Controls.Add(Me.BTUpdate)
        Me.Controls.Add(Me.BTCancel)
        Me.Controls.Add(Me.PnChecking)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Updating TripTotal"
        Me.PnChecking.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnChecking As System.Windows.Forms.Panel
    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents BTCancel As System.Windows.Forms.Button
    Friend WithEvents BTUpdate As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents PBar As System.Windows.Forms.ProgressBar
End Class
