<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApply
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
    Me.fraApply = New System.Windows.Forms.GroupBox
    Me.chkTitle = New System.Windows.Forms.CheckBox
    Me.chkTags = New System.Windows.Forms.CheckBox
    Me.chkDescription = New System.Windows.Forms.CheckBox
    Me.chkPrivacy = New System.Windows.Forms.CheckBox
    Me.chkPhotoset = New System.Windows.Forms.CheckBox
    Me.cmdApply = New System.Windows.Forms.Button
    Me.cmdCancel = New System.Windows.Forms.Button
    Me.fraApply.SuspendLayout()
    Me.SuspendLayout()
    '
    'fraApply
    '
    Me.fraApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.fraApply.Controls.Add(Me.chkTitle)
    Me.fraApply.Controls.Add(Me.chkTags)
    Me.fraApply.Controls.Add(Me.chkDescription)
    Me.fraApply.Controls.Add(Me.chkPrivacy)
    Me.fraApply.Controls.Add(Me.chkPhotoset)
    Me.fraApply.Controls.Add(Me.cmdApply)
    Me.fraApply.Controls.Add(Me.cmdCancel)
    Me.fraApply.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.fraApply.ForeColor = System.Drawing.Color.DeepPink
    Me.fraApply.Location = New System.Drawing.Point(16, 16)
    Me.fraApply.Name = "fraApply"
    Me.fraApply.Size = New System.Drawing.Size(264, 248)
    Me.fraApply.TabIndex = 7
    Me.fraApply.TabStop = False
    Me.fraApply.Text = " Apply to All Photos: "
    '
    'chkTitle
    '
    Me.chkTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.chkTitle.BackColor = System.Drawing.Color.White
    Me.chkTitle.CheckState = My.MySettings.Default.UploaderApplyTitle
    Me.chkTitle.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", My.MySettings.Default, "UploaderApplyTitle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
    Me.chkTitle.Location = New System.Drawing.Point(16, 26)
    Me.chkTitle.Name = "chkTitle"
    Me.chkTitle.Size = New System.Drawing.Size(232, 32)
    Me.chkTitle.TabIndex = 0
    Me.chkTitle.Text = "Title"
    Me.chkTitle.UseVisualStyleBackColor = False
    '
    'chkTags
    '
    Me.chkTags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.chkTags.BackColor = System.Drawing.Color.White
    Me.chkTags.CheckState = My.MySettings.Default.UploaderApplyTags
    Me.chkTags.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", My.MySettings.Default, "UploaderApplyTags", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
    Me.chkTags.Location = New System.Drawing.Point(16, 58)
    Me.chkTags.Name = "chkTags"
    Me.chkTags.Size = New System.Drawing.Size(232, 32)
    Me.chkTags.TabIndex = 1
    Me.chkTags.Text = "Tags"
    Me.chkTags.UseVisualStyleBackColor = False
    '
    'chkDescription
    '
    Me.chkDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.chkDescription.BackColor = System.Drawing.Color.White
    Me.chkDescription.CheckState = My.MySettings.Default.UploaderApplyDescription
    Me.chkDescription.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", My.MySettings.Default, "UploaderApplyDescription", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
    Me.chkDescription.Location = New System.Drawing.Point(16, 90)
    Me.chkDescription.Name = "chkDescription"
    Me.chkDescription.Size = New System.Drawing.Size(232, 32)
    Me.chkDescription.TabIndex = 2
    Me.chkDescription.Text = "Description"
    Me.chkDescription.UseVisualStyleBackColor = False
    '
    'chkPrivacy
    '
    Me.chkPrivacy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.chkPrivacy.BackColor = System.Drawing.Color.White
    Me.chkPrivacy.CheckState = My.MySettings.Default.UploaderApplyPrivacy
    Me.chkPrivacy.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", My.MySettings.Default, "UploaderApplyPrivacy", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
    Me.chkPrivacy.Location = New System.Drawing.Point(16, 122)
    Me.chkPrivacy.Name = "chkPrivacy"
    Me.chkPrivacy.Size = New System.Drawing.Size(232, 32)
    Me.chkPrivacy.TabIndex = 3
    Me.chkPrivacy.Text = "Privacy"
    Me.chkPrivacy.UseVisualStyleBackColor = False
    '
    'chkPhotoset
    '
    Me.chkPhotoset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.chkPhotoset.BackColor = System.Drawing.Color.White
    Me.chkPhotoset.CheckState = My.MySettings.Default.UploaderApplyPhotoset
    Me.chkPhotoset.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", My.MySettings.Default, "UploaderApplyPhotoset", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
    Me.chkPhotoset.Location = New System.Drawing.Point(16, 154)
    Me.chkPhotoset.Name = "chkPhotoset"
    Me.chkPhotoset.Size = New System.Drawing.Size(232, 32)
    Me.chkPhotoset.TabIndex = 4
    Me.chkPhotoset.Text = "Photoset"
    Me.chkPhotoset.UseVisualStyleBackColor = False
    '
    'cmdApply
    '
    Me.cmdApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cmdApply.ForeColor = System.Drawing.Color.DodgerBlue
    Me.cmdApply.Location = New System.Drawing.Point(16, 200)
    Me.cmdApply.Name = "cmdApply"
    Me.cmdApply.Size = New System.Drawing.Size(112, 32)
    Me.cmdApply.TabIndex = 5
    Me.cmdApply.Text = "Apply"
    '
    'cmdCancel
    '
    Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cmdCancel.ForeColor = System.Drawing.Color.DodgerBlue
    Me.cmdCancel.Location = New System.Drawing.Point(136, 200)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.Size = New System.Drawing.Size(112, 32)
    Me.cmdCancel.TabIndex = 6
    Me.cmdCancel.Text = "Cancel"
    '
    'frmApply
    '
    Me.AcceptButton = Me.cmdApply
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.White
    Me.CancelButton = Me.cmdCancel
    Me.ClientSize = New System.Drawing.Size(297, 281)
    Me.Controls.Add(Me.fraApply)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmApply"
    Me.ShowInTaskbar = False
    Me.Text = "Apply to All Photos"
    Me.fraApply.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents fraApply As System.Windows.Forms.GroupBox
  Friend WithEvents chkTitle As System.Windows.Forms.CheckBox
  Friend WithEvents chkTags As System.Windows.Forms.CheckBox
  Friend WithEvents chkDescription As System.Windows.Forms.CheckBox
  Friend WithEvents chkPrivacy As System.Windows.Forms.CheckBox
  Friend WithEvents chkPhotoset As System.Windows.Forms.CheckBox
  Friend WithEvents cmdApply As System.Windows.Forms.Button
  Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
