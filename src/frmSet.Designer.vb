<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSet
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
        Me.cmdSAVE = New System.Windows.Forms.Button()
        Me.cmdEXIT = New System.Windows.Forms.Button()
        Me.chkDebug = New System.Windows.Forms.CheckBox()
        Me.chkPosition = New System.Windows.Forms.CheckBox()
        Me.gbConfirm = New System.Windows.Forms.GroupBox()
        Me.raManual = New System.Windows.Forms.RadioButton()
        Me.raAutomatic = New System.Windows.Forms.RadioButton()
        Me.gbConfirm.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSAVE
        '
        Me.cmdSAVE.Location = New System.Drawing.Point(75, 143)
        Me.cmdSAVE.Name = "cmdSAVE"
        Me.cmdSAVE.Size = New System.Drawing.Size(65, 25)
        Me.cmdSAVE.TabIndex = 24
        Me.cmdSAVE.Text = "&Save"
        Me.cmdSAVE.UseVisualStyleBackColor = True
        '
        'cmdEXIT
        '
        Me.cmdEXIT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdEXIT.Location = New System.Drawing.Point(146, 143)
        Me.cmdEXIT.Name = "cmdEXIT"
        Me.cmdEXIT.Size = New System.Drawing.Size(65, 25)
        Me.cmdEXIT.TabIndex = 23
        Me.cmdEXIT.Text = "&Close"
        Me.cmdEXIT.UseVisualStyleBackColor = True
        '
        'chkDebug
        '
        Me.chkDebug.AutoSize = True
        Me.chkDebug.Location = New System.Drawing.Point(11, 37)
        Me.chkDebug.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(193, 17)
        Me.chkDebug.TabIndex = 29
        Me.chkDebug.Text = "Save web output to log file (Debug)"
        Me.chkDebug.UseVisualStyleBackColor = True
        '
        'chkPosition
        '
        Me.chkPosition.AutoSize = True
        Me.chkPosition.Location = New System.Drawing.Point(11, 15)
        Me.chkPosition.Margin = New System.Windows.Forms.Padding(2)
        Me.chkPosition.Name = "chkPosition"
        Me.chkPosition.Size = New System.Drawing.Size(163, 17)
        Me.chkPosition.TabIndex = 30
        Me.chkPosition.Text = "Save window position on exit"
        Me.chkPosition.UseVisualStyleBackColor = True
        '
        'gbConfirm
        '
        Me.gbConfirm.Controls.Add(Me.raManual)
        Me.gbConfirm.Controls.Add(Me.raAutomatic)
        Me.gbConfirm.Location = New System.Drawing.Point(11, 68)
        Me.gbConfirm.Name = "gbConfirm"
        Me.gbConfirm.Size = New System.Drawing.Size(200, 69)
        Me.gbConfirm.TabIndex = 31
        Me.gbConfirm.TabStop = False
        Me.gbConfirm.Text = "Confirm new versions"
        '
        'raManual
        '
        Me.raManual.AutoSize = True
        Me.raManual.Location = New System.Drawing.Point(6, 42)
        Me.raManual.Name = "raManual"
        Me.raManual.Size = New System.Drawing.Size(60, 17)
        Me.raManual.TabIndex = 1
        Me.raManual.Text = "Manual"
        Me.raManual.UseVisualStyleBackColor = True
        '
        'raAutomatic
        '
        Me.raAutomatic.AutoSize = True
        Me.raAutomatic.Checked = True
        Me.raAutomatic.Location = New System.Drawing.Point(6, 19)
        Me.raAutomatic.Name = "raAutomatic"
        Me.raAutomatic.Size = New System.Drawing.Size(72, 17)
        Me.raAutomatic.TabIndex = 0
        Me.raAutomatic.TabStop = True
        Me.raAutomatic.Text = "Automatic"
        Me.raAutomatic.UseVisualStyleBackColor = True
        '
        'frmSet
        '
        Me.AcceptButton = Me.cmdSAVE
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdEXIT
        Me.ClientSize = New System.Drawing.Size(223, 176)
        Me.Controls.Add(Me.gbConfirm)
        Me.Controls.Add(Me.chkPosition)
        Me.Controls.Add(Me.chkDebug)
        Me.Controls.Add(Me.cmdSAVE)
        Me.Controls.Add(Me.cmdEXIT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.gbConfirm.ResumeLayout(False)
        Me.gbConfirm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdSAVE As System.Windows.Forms.Button
    Private WithEvents cmdEXIT As System.Windows.Forms.Button
    Private WithEvents raAutomatic As System.Windows.Forms.RadioButton
    Private WithEvents gbConfirm As System.Windows.Forms.GroupBox
    Private WithEvents raManual As System.Windows.Forms.RadioButton
    Private WithEvents chkDebug As CheckBox
    Private WithEvents chkPosition As CheckBox
End Class
