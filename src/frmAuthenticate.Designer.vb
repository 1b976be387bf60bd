<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuthenticate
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
    Me.fraAuthenticate = New System.Windows.Forms.GroupBox
    Me.cmdStep2 = New System.Windows.Forms.Button
    Me.cmdStep1 = New System.Windows.Forms.Button
    Me.fraAuthenticate.SuspendLayout()
    Me.SuspendLayout()
    '
    'fraAuthenticate
    '
    Me.fraAuthenticate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.fraAuthenticate.Controls.Add(Me.cmdStep2)
    Me.fraAuthenticate.Controls.Add(Me.cmdStep1)
    Me.fraAuthenticate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.fraAuthenticate.ForeColor = System.Drawing.Color.DodgerBlue
    Me.fraAuthenticate.Location = New System.Drawing.Point(16, 16)
    Me.fraAuthenticate.Name = "fraAuthenticate"
    Me.fraAuthenticate.Size = New System.Drawing.Size(264, 136)
    Me.fraAuthenticate.TabIndex = 19
    Me.fraAuthenticate.TabStop = False
    Me.fraAuthenticate.Text = " Authenticate: "
    '
    'cmdStep2
    '
    Me.cmdStep2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdStep2.Enabled = False
    Me.cmdStep2.ForeColor = System.Drawing.Color.DodgerBlue
    Me.cmdStep2.Location = New System.Drawing.Point(16, 88)
    Me.cmdStep2.Name = "cmdStep2"
    Me.cmdStep2.Size = New System.Drawing.Size(232, 32)
    Me.cmdStep2.TabIndex = 17
    Me.cmdStep2.Text = "Step 2"
    '
    'cmdStep1
    '
    Me.cmdStep1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdStep1.ForeColor = System.Drawing.Color.DodgerBlue
    Me.cmdStep1.Location = New System.Drawing.Point(16, 34)
    Me.cmdStep1.Name = "cmdStep1"
    Me.cmdStep1.Size = New System.Drawing.Size(232, 32)
    Me.cmdStep1.TabIndex = 16
    Me.cmdStep1.Text = "Step 1"
    '
    'frmAuthenticate
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(297, 169)
    Me.Controls.Add(Me.fraAuthenticate)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmAuthenticate"
    Me.Text = "Configure"
    Me.fraAuthenticate.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents fraAuthenticate As System.Windows.Forms.GroupBox
  Friend WithEvents cmdStep2 As System.Windows.Forms.Button
  Friend WithEvents cmdStep1 As System.Windows.Forms.Button
End Class
