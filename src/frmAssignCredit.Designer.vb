<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssignCredit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssignCredit))
        Me.rdbValidDays = New System.Windows.Forms.RadioButton
        Me.rdbSMSCredit = New System.Windows.Forms.RadioButton
        Me.txtValidDays = New System.Windows.Forms.TextBox
        Me.txtSMSCredit = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rdbValidDays
        '
        Me.rdbValidDays.AutoSize = True
        Me.rdbValidDays.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbValidDays.ForeColor = System.Drawing.Color.Purple
        Me.rdbValidDays.Location = New System.Drawing.Point(24, 15)
        Me.rdbValidDays.Name = "rdbValidDays"
        Me.rdbValidDays.Size = New System.Drawing.Size(100, 19)
        Me.rdbValidDays.TabIndex = 14
        Me.rdbValidDays.Text = "Validity Days:"
        Me.rdbValidDays.UseVisualStyleBackColor = True
        '
        'rdbSMSCredit
        '
        Me.rdbSMSCredit.AutoSize = True
        Me.rdbSMSCredit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbSMSCredit.ForeColor = System.Drawing.Color.Purple
        Me.rdbSMSCredit.Location = New System.Drawing.Point(24, 42)
        Me.rdbSMSCredit.Name = "rdbSMSCredit"
        Me.rdbSMSCredit.Size = New System.Drawing.Size(91, 19)
        Me.rdbSMSCredit.TabIndex = 16
        Me.rdbSMSCredit.Text = "SMS Credit:"
        Me.rdbSMSCredit.UseVisualStyleBackColor = True
        '
        'txtValidDays
        '
        Me.txtValidDays.Location = New System.Drawing.Point(131, 14)
        Me.txtValidDays.Name = "txtValidDays"
        Me.txtValidDays.Size = New System.Drawing.Size(109, 20)
        Me.txtValidDays.TabIndex = 15
        '
        'txtSMSCredit
        '
        Me.txtSMSCredit.Location = New System.Drawing.Point(131, 41)
        Me.txtSMSCredit.Name = "txtSMSCredit"
        Me.txtSMSCredit.Size = New System.Drawing.Size(109, 20)
        Me.txtSMSCredit.TabIndex = 17
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.Purple
        Me.btnSave.Location = New System.Drawing.Point(45, 84)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(69, 25)
        Me.btnSave.TabIndex = 22
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Purple
        Me.btnClose.Location = New System.Drawing.Point(161, 84)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(69, 25)
        Me.btnClose.TabIndex = 25
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmAssignCredit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(260, 124)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtSMSCredit)
        Me.Controls.Add(Me.txtValidDays)
        Me.Controls.Add(Me.rdbSMSCredit)
        Me.Controls.Add(Me.rdbValidDays)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAssignCredit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Assign Credit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdbValidDays As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSMSCredit As System.Windows.Forms.RadioButton
    Friend WithEvents txtValidDays As System.Windows.Forms.TextBox
    Friend WithEvents txtSMSCredit As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
