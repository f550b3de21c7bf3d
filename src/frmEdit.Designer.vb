<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdit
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.labDesc = New System.Windows.Forms.Label()
        Me.txtCaption = New System.Windows.Forms.TextBox()
        Me.txtWww = New System.Windows.Forms.TextBox()
        Me.labWww = New System.Windows.Forms.Label()
        Me.txtString1 = New System.Windows.Forms.TextBox()
        Me.labString1 = New System.Windows.Forms.Label()
        Me.txtString2 = New System.Windows.Forms.TextBox()
        Me.labString2 = New System.Windows.Forms.Label()
        Me.txtEndStr = New System.Windows.Forms.TextBox()
        Me.labEndStr = New System.Windows.Forms.Label()
        Me.txtInit = New System.Windows.Forms.TextBox()
        Me.labInit = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(223, 237)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(56, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(162, 237)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(56, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "Ok"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'labDesc
        '
        Me.labDesc.AutoSize = True
        Me.labDesc.Location = New System.Drawing.Point(11, 13)
        Me.labDesc.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.labDesc.Name = "labDesc"
        Me.labDesc.Size = New System.Drawing.Size(63, 13)
        Me.labDesc.TabIndex = 3
        Me.labDesc.Text = "Description:"
        '
        'txtCaption
        '
        Me.txtCaption.Location = New System.Drawing.Point(14, 28)
        Me.txtCaption.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Size = New System.Drawing.Size(266, 20)
        Me.txtCaption.TabIndex = 0
        Me.txtCaption.Tag = "description"
        '
        'txtWww
        '
        Me.txtWww.Location = New System.Drawing.Point(14, 65)
        Me.txtWww.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtWww.Name = "txtWww"
        Me.txtWww.Size = New System.Drawing.Size(266, 20)
        Me.txtWww.TabIndex = 1
        Me.txtWww.Tag = "website"
        '
        'labWww
        '
        Me.labWww.AutoSize = True
        Me.labWww.Location = New System.Drawing.Point(11, 50)
        Me.labWww.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.labWww.Name = "labWww"
        Me.labWww.Size = New System.Drawing.Size(49, 13)
        Me.labWww.TabIndex = 5
        Me.labWww.Text = "Website:"
        '
        'txtString1
        '
        Me.txtString1.Location = New System.Drawing.Point(14, 101)
        Me.txtString1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtString1.Name = "txtString1"
        Me.txtString1.Size = New System.Drawing.Size(266, 20)
        Me.txtString1.TabIndex = 2
        Me.txtString1.Tag = "string 1"
        '
        'labString1
        '
        Me.labString1.AutoSize = True
        Me.labString1.Location = New System.Drawing.Point(11, 86)
        Me.labString1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.labString1.Name = "labString1"
        Me.labString1.Size = New System.Drawing.Size(104, 13)
        Me.labString1.TabIndex = 7
        Me.labString1.Text = "Search for pattern 1:"
        '
        'txtString2
        '
        Me.txtString2.Location = New System.Drawing.Point(14, 138)
        Me.txtString2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtString2.Name = "txtString2"
        Me.txtString2.Size = New System.Drawing.Size(266, 20)
        Me.txtString2.TabIndex = 3
        Me.txtString2.Tag = "string 2"
        '
        'labString2
        '
        Me.labString2.AutoSize = True
        Me.labString2.Location = New System.Drawing.Point(9, 123)
        Me.labString2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.labString2.Name = "labString2"
        Me.labString2.Size = New System.Drawing.Size(104, 13)
        Me.labString2.TabIndex = 9
        Me.labString2.Text = "Search for pattern 2:"
        '
        'txtEndStr
        '
        Me.txtEndStr.Location = New System.Drawing.Point(14, 176)
        Me.txtEndStr.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtEndStr.Name = "txtEndStr"
        Me.txtEndStr.Size = New System.Drawing.Size(255, 20)
        Me.txtEndStr.TabIndex = 4
        Me.txtEndStr.Tag = "end string"
        '
        'labEndStr
        '
        Me.labEndStr.AutoSize = True
        Me.labEndStr.Location = New System.Drawing.Point(10, 160)
        Me.labEndStr.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.labEndStr.Name = "labEndStr"
        Me.labEndStr.Size = New System.Drawing.Size(116, 13)
        Me.labEndStr.TabIndex = 11
        Me.labEndStr.Text = "Search for end pattern:"
        '
        'txtInit
        '
        Me.txtInit.Location = New System.Drawing.Point(14, 212)
        Me.txtInit.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtInit.Name = "txtInit"
        Me.txtInit.Size = New System.Drawing.Size(266, 20)
        Me.txtInit.TabIndex = 5
        Me.txtInit.Tag = "initial version"
        '
        'labInit
        '
        Me.labInit.AutoSize = True
        Me.labInit.Location = New System.Drawing.Point(10, 197)
        Me.labInit.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.labInit.Name = "labInit"
        Me.labInit.Size = New System.Drawing.Size(71, 13)
        Me.labInit.TabIndex = 13
        Me.labInit.Text = "Initial version:"
        '
        'frmEdit
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(290, 269)
        Me.Controls.Add(Me.txtInit)
        Me.Controls.Add(Me.labInit)
        Me.Controls.Add(Me.txtEndStr)
        Me.Controls.Add(Me.labEndStr)
        Me.Controls.Add(Me.txtString2)
        Me.Controls.Add(Me.labString2)
        Me.Controls.Add(Me.txtString1)
        Me.Controls.Add(Me.labString1)
        Me.Controls.Add(Me.txtWww)
        Me.Controls.Add(Me.labWww)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.labDesc)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.Name = "frmEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit version details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents labDesc As System.Windows.Forms.Label
    Private WithEvents txtCaption As System.Windows.Forms.TextBox
    Private WithEvents txtWww As System.Windows.Forms.TextBox
    Private WithEvents labWww As System.Windows.Forms.Label
    Private WithEvents txtString1 As System.Windows.Forms.TextBox
    Private WithEvents labString1 As System.Windows.Forms.Label
    Private WithEvents txtString2 As System.Windows.Forms.TextBox
    Private WithEvents labString2 As System.Windows.Forms.Label
    Private WithEvents txtEndStr As System.Windows.Forms.TextBox
    Private WithEvents labEndStr As System.Windows.Forms.Label
    Private WithEvents txtInit As System.Windows.Forms.TextBox
    Private WithEvents labInit As System.Windows.Forms.Label
End Class
