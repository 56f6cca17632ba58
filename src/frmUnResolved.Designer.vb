<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnResolved
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUnResolved))
        Me.lstScripts = New System.Windows.Forms.ListBox
        Me.cmdclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstScripts
        '
        Me.lstScripts.Enabled = False
        Me.lstScripts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstScripts.FormattingEnabled = True
        Me.lstScripts.ItemHeight = 15
        Me.lstScripts.Location = New System.Drawing.Point(14, 25)
        Me.lstScripts.Name = "lstScripts"
        Me.lstScripts.ScrollAlwaysVisible = True
        Me.lstScripts.Size = New System.Drawing.Size(225, 304)
        Me.lstScripts.TabIndex = 0
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(92, 342)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 25)
        Me.cmdclose.TabIndex = 1
        Me.cmdclose.Text = "Close"
        '
        'frmUnResolved
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(253, 379)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.lstScripts)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUnResolved"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UnResolved Scripts"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstScripts As System.Windows.Forms.ListBox
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
