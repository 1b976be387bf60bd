Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.dlgFolders = New System.Windows.Forms.FolderBrowserDialog
        Me.ilsImages = New System.Windows.Forms.ImageList(Me.components)
        Me.fraPhotos = New System.Windows.Forms.GroupBox
        Me.treFiles = New System.Windows.Forms.TreeView
        Me.chkRecurseSubdirectories = New System.Windows.Forms.CheckBox
        Me.cmdAddFolder = New System.Windows.Forms.Button
        Me.fraPhotoInfo = New System.Windows.Forms.GroupBox
        Me.lblPhotoset = New System.Windows.Forms.Label
        Me.cboPhotoset = New System.Windows.Forms.ComboBox
        Me.cmdApplyAll = New System.Windows.Forms.Button
        Me.optPublic = New System.Windows.Forms.RadioButton
        Me.optPrivate = New System.Windows.Forms.RadioButton
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.chkFamily = New System.Windows.Forms.CheckBox
        Me.chkFriends = New System.Windows.Forms.CheckBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtTags = New System.Windows.Forms.TextBox
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTags = New System.Windows.Forms.Label
        Me.cmdUpload = New System.Windows.Forms.Button
        Me.fraSend = New System.Windows.Forms.GroupBox
        Me.cmdAuthenticate = New System.Windows.Forms.Button
        Me.txtAuthToken = New System.Windows.Forms.TextBox
        Me.lblAuthToken = New System.Windows.Forms.Label
        Me.txtSharedSecret = New System.Windows.Forms.TextBox
        Me.lblSharedSecret = New System.Windows.Forms.Label
        Me.txtAPIKey = New System.Windows.Forms.TextBox
        Me.lblAPIKey = New System.Windows.Forms.Label
        Me.imgPreview = New System.Windows.Forms.PictureBox
        Me.mnuContext = New System.Windows.Forms.ContextMenu
        Me.mnuContextRemove = New System.Windows.Forms.MenuItem
        Me.mnuContextRemoveAll = New System.Windows.Forms.MenuItem
        Me.mnuContextRemoveCustom = New System.Windows.Forms.MenuItem
        Me.mnuContextLineSeperator1 = New System.Windows.Forms.MenuItem
        Me.mnuContextOpen = New System.Windows.Forms.MenuItem
        Me.mnuContextLineSeperator2 = New System.Windows.Forms.MenuItem
        Me.mnuContextCancel = New System.Windows.Forms.MenuItem
        Me.staMessage = New System.Windows.Forms.StatusBar
        Me.panOperation = New System.Windows.Forms.StatusBarPanel
        Me.panProgress = New System.Windows.Forms.StatusBarPanel
        Me.panDescription = New System.Windows.Forms.StatusBarPanel
        Me.cmdAbout = New System.Windows.Forms.Button
        Me.fraConfigure = New System.Windows.Forms.GroupBox
        Me.fraPhotos.SuspendLayout()
        Me.fraPhotoInfo.SuspendLayout()
        Me.fraSend.SuspendLayout()
        CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panOperation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraConfigure.SuspendLayout()
        Me.SuspendLayout()
        '
        'ilsImages
        '
        Me.ilsImages.ImageStream = CType(resources.GetObject("ilsImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsImages.Images.SetKeyName(0, "")
        '
        'fraPhotos
        '
        Me.fraPhotos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraPhotos.Controls.Add(Me.treFiles)
        Me.fraPhotos.Controls.Add(Me.chkRecurseSubdirectories)
        Me.fraPhotos.Controls.Add(Me.cmdAddFolder)
        Me.fraPhotos.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPhotos.ForeColor = System.Drawing.Color.DodgerBlue
        Me.fraPhotos.Location = New System.Drawing.Point(16, 16)
        Me.fraPhotos.Name = "fraPhotos"
        Me.fraPhotos.Size = New System.Drawing.Size(352, 498)
        Me.fraPhotos.TabIndex = 6
        Me.fraPhotos.TabStop = False
        Me.fraPhotos.Text = " Add Photos: "
        '
        'treFiles
        '
        Me.treFiles.AllowDrop = True
        Me.treFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treFiles.BackColor = System.Drawing.Color.White
        Me.treFiles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.treFiles.CheckBoxes = True
        Me.treFiles.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treFiles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.treFiles.HideSelection = False
        Me.treFiles.Location = New System.Drawing.Point(11, 96)
        Me.treFiles.Name = "treFiles"
        Me.treFiles.ShowLines = False
        Me.treFiles.ShowRootLines = False
        Me.treFiles.Size = New System.Drawing.Size(325, 386)
        Me.treFiles.Sorted = True
        Me.treFiles.TabIndex = 2
        '
        'chkRecurseSubdirectories
        '
        Me.chkRecurseSubdirectories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRecurseSubdirectories.BackColor = System.Drawing.Color.White
        Me.chkRecurseSubdirectories.CheckState = My.MySettings.Default.UploaderIncludeSubFolders
        Me.chkRecurseSubdirectories.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", My.MySettings.Default, "UploaderIncludeSubFolders", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkRecurseSubdirectories.Location = New System.Drawing.Point(16, 64)
        Me.chkRecurseSubdirectories.Name = "chkRecurseSubdirectories"
        Me.chkRecurseSubdirectories.Size = New System.Drawing.Size(320, 32)
        Me.chkRecurseSubdirectories.TabIndex = 1
        Me.chkRecurseSubdirectories.Text = "Include Subfolders"
        Me.chkRecurseSubdirectories.UseVisualStyleBackColor = False
        '
        'cmdAddFolder
        '
        Me.cmdAddFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddFolder.Location = New System.Drawing.Point(16, 26)
        Me.cmdAddFolder.Name = "cmdAddFolder"
        Me.cmdAddFolder.Size = New System.Drawing.Size(320, 32)
        Me.cmdAddFolder.TabIndex = 0
        Me.cmdAddFolder.Text = "Add Folder"
        '
        'fraPhotoInfo
        '
        Me.fraPhotoInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraPhotoInfo.Controls.Add(Me.lblPhotoset)
        Me.fraPhotoInfo.Controls.Add(Me.cboPhotoset)
        Me.fraPhotoInfo.Controls.Add(Me.cmdApplyAll)
        Me.fraPhotoInfo.Controls.Add(Me.optPublic)
        Me.fraPhotoInfo.Controls.Add(Me.optPrivate)
        Me.fraPhotoInfo.Controls.Add(Me.txtDescription)
        Me.fraPhotoInfo.Controls.Add(Me.chkFamily)
        Me.fraPhotoInfo.Controls.Add(Me.chkFriends)
        Me.fraPhotoInfo.Controls.Add(Me.lblDescription)
        Me.fraPhotoInfo.Controls.Add(Me.txtTags)
        Me.fraPhotoInfo.Controls.Add(Me.txtTitle)
        Me.fraPhotoInfo.Controls.Add(Me.lblTitle)
        Me.fraPhotoInfo.Controls.Add(Me.lblTags)
        Me.fraPhotoInfo.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPhotoInfo.ForeColor = System.Drawing.Color.DeepPink
        Me.fraPhotoInfo.Location = New System.Drawing.Point(384, 16)
        Me.fraPhotoInfo.Name = "fraPhotoInfo"
        Me.fraPhotoInfo.Size = New System.Drawing.Size(264, 498)
        Me.fraPhotoInfo.TabIndex = 6
        Me.fraPhotoInfo.TabStop = False
        Me.fraPhotoInfo.Text = " Photo Information: "
        '
        'lblPhotoset
        '
        Me.lblPhotoset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhotoset.BackColor = System.Drawing.Color.White
        Me.lblPhotoset.Location = New System.Drawing.Point(16, 384)
        Me.lblPhotoset.Name = "lblPhotoset"
        Me.lblPhotoset.Size = New System.Drawing.Size(232, 24)
        Me.lblPhotoset.TabIndex = 26
        Me.lblPhotoset.Text = "Photoset:"
        '
        'cboPhotoset
        '
        Me.cboPhotoset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPhotoset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.cboPhotoset.FormattingEnabled = True
        Me.cboPhotoset.Location = New System.Drawing.Point(16, 408)
        Me.cboPhotoset.Name = "cboPhotoset"
        Me.cboPhotoset.Size = New System.Drawing.Size(232, 26)
        Me.cboPhotoset.Sorted = True
        Me.cboPhotoset.TabIndex = 10
        '
        'cmdApplyAll
        '
        Me.cmdApplyAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdApplyAll.Location = New System.Drawing.Point(16, 450)
        Me.cmdApplyAll.Name = "cmdApplyAll"
        Me.cmdApplyAll.Size = New System.Drawing.Size(232, 32)
        Me.cmdApplyAll.TabIndex = 11
        Me.cmdApplyAll.Text = "Apply to All Photos"
        '
        'optPublic
        '
        Me.optPublic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optPublic.BackColor = System.Drawing.Color.White
        Me.optPublic.Checked = True
        Me.optPublic.Location = New System.Drawing.Point(16, 248)
        Me.optPublic.Name = "optPublic"
        Me.optPublic.Size = New System.Drawing.Size(232, 32)
        Me.optPublic.TabIndex = 6
        Me.optPublic.TabStop = True
        Me.optPublic.Text = "Public"
        Me.optPublic.UseVisualStyleBackColor = False
        '
        'optPrivate
        '
        Me.optPrivate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optPrivate.BackColor = System.Drawing.Color.White
        Me.optPrivate.Location = New System.Drawing.Point(16, 280)
        Me.optPrivate.Name = "optPrivate"
        Me.optPrivate.Size = New System.Drawing.Size(232, 34)
        Me.optPrivate.TabIndex = 7
        Me.optPrivate.Text = "Private"
        Me.optPrivate.UseVisualStyleBackColor = False
        '
        'txtDescription
        '
        Me.txtDescription.AllowDrop = True
        Me.txtDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.BackColor = System.Drawing.Color.White
        Me.txtDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.txtDescription.Location = New System.Drawing.Point(16, 160)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(232, 80)
        Me.txtDescription.TabIndex = 5
        '
        'chkFamily
        '
        Me.chkFamily.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFamily.AutoCheck = False
        Me.chkFamily.BackColor = System.Drawing.Color.White
        Me.chkFamily.Checked = True
        Me.chkFamily.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkFamily.Location = New System.Drawing.Point(32, 344)
        Me.chkFamily.Name = "chkFamily"
        Me.chkFamily.Size = New System.Drawing.Size(216, 32)
        Me.chkFamily.TabIndex = 9
        Me.chkFamily.Text = "Visible to Family"
        Me.chkFamily.UseVisualStyleBackColor = False
        '
        'chkFriends
        '
        Me.chkFriends.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFriends.AutoCheck = False
        Me.chkFriends.BackColor = System.Drawing.Color.White
        Me.chkFriends.Checked = True
        Me.chkFriends.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkFriends.Location = New System.Drawing.Point(32, 312)
        Me.chkFriends.Name = "chkFriends"
        Me.chkFriends.Size = New System.Drawing.Size(216, 32)
        Me.chkFriends.TabIndex = 8
        Me.chkFriends.Text = "Visible to Friends"
        Me.chkFriends.ThreeState = True
        Me.chkFriends.UseVisualStyleBackColor = False
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.BackColor = System.Drawing.Color.White
        Me.lblDescription.Location = New System.Drawing.Point(16, 136)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(232, 24)
        Me.lblDescription.TabIndex = 24
        Me.lblDescription.Text = "Description:"
        '
        'txtTags
        '
        Me.txtTags.AllowDrop = True
        Me.txtTags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTags.BackColor = System.Drawing.Color.White
        Me.txtTags.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.txtTags.Location = New System.Drawing.Point(16, 104)
        Me.txtTags.Name = "txtTags"
        Me.txtTags.Size = New System.Drawing.Size(232, 25)
        Me.txtTags.TabIndex = 4
        '
        'txtTitle
        '
        Me.txtTitle.AllowDrop = True
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.BackColor = System.Drawing.Color.White
        Me.txtTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.txtTitle.Location = New System.Drawing.Point(16, 48)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(232, 25)
        Me.txtTitle.TabIndex = 3
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.BackColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(16, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(232, 24)
        Me.lblTitle.TabIndex = 18
        Me.lblTitle.Text = "Title:"
        '
        'lblTags
        '
        Me.lblTags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTags.BackColor = System.Drawing.Color.White
        Me.lblTags.Location = New System.Drawing.Point(16, 80)
        Me.lblTags.Name = "lblTags"
        Me.lblTags.Size = New System.Drawing.Size(232, 24)
        Me.lblTags.TabIndex = 22
        Me.lblTags.Text = "Tags:"
        '
        'cmdUpload
        '
        Me.cmdUpload.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUpload.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cmdUpload.Location = New System.Drawing.Point(16, 26)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.Size = New System.Drawing.Size(232, 32)
        Me.cmdUpload.TabIndex = 15
        Me.cmdUpload.Text = "Upload to Flickr"
        '
        'fraSend
        '
        Me.fraSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraSend.Controls.Add(Me.cmdUpload)
        Me.fraSend.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSend.ForeColor = System.Drawing.Color.DodgerBlue
        Me.fraSend.Location = New System.Drawing.Point(664, 440)
        Me.fraSend.Name = "fraSend"
        Me.fraSend.Size = New System.Drawing.Size(264, 74)
        Me.fraSend.TabIndex = 6
        Me.fraSend.TabStop = False
        Me.fraSend.Text = " Send Photos: "
        '
        'cmdAuthenticate
        '
        Me.cmdAuthenticate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAuthenticate.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cmdAuthenticate.Location = New System.Drawing.Point(16, 85)
        Me.cmdAuthenticate.Name = "cmdAuthenticate"
        Me.cmdAuthenticate.Size = New System.Drawing.Size(232, 32)
        Me.cmdAuthenticate.TabIndex = 16
        Me.cmdAuthenticate.Text = "Configure"
        '
        'txtAuthToken
        '
        Me.txtAuthToken.AllowDrop = True
        Me.txtAuthToken.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAuthToken.BackColor = System.Drawing.Color.White
        Me.txtAuthToken.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "UploaderAuthToken", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtAuthToken.Enabled = False
        Me.txtAuthToken.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuthToken.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.txtAuthToken.Location = New System.Drawing.Point(16, 48)
        Me.txtAuthToken.Name = "txtAuthToken"
        Me.txtAuthToken.Size = New System.Drawing.Size(232, 25)
        Me.txtAuthToken.TabIndex = 14
        Me.txtAuthToken.Text = My.MySettings.Default.UploaderAuthToken
        '
        'lblAuthToken
        '
        Me.lblAuthToken.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAuthToken.BackColor = System.Drawing.Color.White
        Me.lblAuthToken.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuthToken.Location = New System.Drawing.Point(16, 24)
        Me.lblAuthToken.Name = "lblAuthToken"
        Me.lblAuthToken.Size = New System.Drawing.Size(232, 24)
        Me.lblAuthToken.TabIndex = 24
        Me.lblAuthToken.Text = "Authorization Token:"
        '
        'txtSharedSecret
        '
        Me.txtSharedSecret.AllowDrop = True
        Me.txtSharedSecret.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSharedSecret.BackColor = System.Drawing.Color.White
        Me.txtSharedSecret.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSharedSecret.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.txtSharedSecret.Location = New System.Drawing.Point(672, 112)
        Me.txtSharedSecret.Name = "txtSharedSecret"
        Me.txtSharedSecret.Size = New System.Drawing.Size(232, 25)
        Me.txtSharedSecret.TabIndex = 13
        Me.txtSharedSecret.Text = "YOUR_FLICKR_SHARED_SECRET"
        Me.txtSharedSecret.Visible = False
        '
        'lblSharedSecret
        '
        Me.lblSharedSecret.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSharedSecret.BackColor = System.Drawing.Color.White
        Me.lblSharedSecret.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSharedSecret.Location = New System.Drawing.Point(664, 88)
        Me.lblSharedSecret.Name = "lblSharedSecret"
        Me.lblSharedSecret.Size = New System.Drawing.Size(232, 24)
        Me.lblSharedSecret.TabIndex = 22
        Me.lblSharedSecret.Text = "Shared Secret:"
        Me.lblSharedSecret.Visible = False
        '
        'txtAPIKey
        '
        Me.txtAPIKey.AllowDrop = True
        Me.txtAPIKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAPIKey.BackColor = System.Drawing.Color.White
        Me.txtAPIKey.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPIKey.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.txtAPIKey.Location = New System.Drawing.Point(672, 64)
        Me.txtAPIKey.Name = "txtAPIKey"
        Me.txtAPIKey.Size = New System.Drawing.Size(232, 25)
        Me.txtAPIKey.TabIndex = 12
        Me.txtAPIKey.Text = "YOUR_FLICKR_API_KEY"
        Me.txtAPIKey.Visible = False
        '
        'lblAPIKey
        '
        Me.lblAPIKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAPIKey.BackColor = System.Drawing.Color.White
        Me.lblAPIKey.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPIKey.Location = New System.Drawing.Point(664, 40)
        Me.lblAPIKey.Name = "lblAPIKey"
        Me.lblAPIKey.Size = New System.Drawing.Size(232, 24)
        Me.lblAPIKey.TabIndex = 20
        Me.lblAPIKey.Text = "Flickr API Key:"
        Me.lblAPIKey.Visible = False
        '
        'imgPreview
        '
        Me.imgPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgPreview.BackColor = System.Drawing.Color.White
        Me.imgPreview.Image = CType(resources.GetObject("imgPreview.Image"), System.Drawing.Image)
        Me.imgPreview.Location = New System.Drawing.Point(664, 24)
        Me.imgPreview.Name = "imgPreview"
        Me.imgPreview.Size = New System.Drawing.Size(264, 224)
        Me.imgPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPreview.TabIndex = 8
        Me.imgPreview.TabStop = False
        '
        'mnuContext
        '
        Me.mnuContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuContextRemove, Me.mnuContextRemoveAll, Me.mnuContextRemoveCustom, Me.mnuContextLineSeperator1, Me.mnuContextOpen, Me.mnuContextLineSeperator2, Me.mnuContextCancel})
        '
        'mnuContextRemove
        '
        Me.mnuContextRemove.Index = 0
        Me.mnuContextRemove.Text = "Remove" & Global.Microsoft.VisualBasic.ChrW(9) & "Del"
        '
        'mnuContextRemoveAll
        '
        Me.mnuContextRemoveAll.Index = 1
        Me.mnuContextRemoveAll.Text = "Remove All" & Global.Microsoft.VisualBasic.ChrW(9) & "Shift+Del"
        '
        'mnuContextRemoveCustom
        '
        Me.mnuContextRemoveCustom.Index = 2
        Me.mnuContextRemoveCustom.Text = "Remove by Name..." & Global.Microsoft.VisualBasic.ChrW(9) & "Alt+Del"
        '
        'mnuContextLineSeperator1
        '
        Me.mnuContextLineSeperator1.Index = 3
        Me.mnuContextLineSeperator1.Text = "-"
        '
        'mnuContextOpen
        '
        Me.mnuContextOpen.Index = 4
        Me.mnuContextOpen.Text = "Open in Default Editor" & Global.Microsoft.VisualBasic.ChrW(9) & "Alt+Enter"
        '
        'mnuContextLineSeperator2
        '
        Me.mnuContextLineSeperator2.Index = 5
        Me.mnuContextLineSeperator2.Text = "-"
        '
        'mnuContextCancel
        '
        Me.mnuContextCancel.DefaultItem = True
        Me.mnuContextCancel.Index = 6
        Me.mnuContextCancel.Text = "Cancel"
        '
        'staMessage
        '
        Me.staMessage.Location = New System.Drawing.Point(0, 530)
        Me.staMessage.Name = "staMessage"
        Me.staMessage.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.panOperation, Me.panProgress, Me.panDescription})
        Me.staMessage.ShowPanels = True
        Me.staMessage.Size = New System.Drawing.Size(944, 20)
        Me.staMessage.TabIndex = 9
        '
        'panOperation
        '
        Me.panOperation.MinWidth = 130
        Me.panOperation.Name = "panOperation"
        Me.panOperation.Text = "Displaying Image..."
        Me.panOperation.Width = 130
        '
        'panProgress
        '
        Me.panProgress.MinWidth = 90
        Me.panProgress.Name = "panProgress"
        Me.panProgress.Text = "1 of 100"
        Me.panProgress.Width = 90
        '
        'panDescription
        '
        Me.panDescription.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.panDescription.MinWidth = 5
        Me.panDescription.Name = "panDescription"
        Me.panDescription.Width = 707
        '
        'cmdAbout
        '
        Me.cmdAbout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbout.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cmdAbout.Location = New System.Drawing.Point(16, 128)
        Me.cmdAbout.Name = "cmdAbout"
        Me.cmdAbout.Size = New System.Drawing.Size(232, 32)
        Me.cmdAbout.TabIndex = 17
        Me.cmdAbout.Text = "About"
        '
        'fraConfigure
        '
        Me.fraConfigure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraConfigure.Controls.Add(Me.cmdAbout)
        Me.fraConfigure.Controls.Add(Me.cmdAuthenticate)
        Me.fraConfigure.Controls.Add(Me.txtAuthToken)
        Me.fraConfigure.Controls.Add(Me.lblAuthToken)
        Me.fraConfigure.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraConfigure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.fraConfigure.Location = New System.Drawing.Point(664, 256)
        Me.fraConfigure.Name = "fraConfigure"
        Me.fraConfigure.Size = New System.Drawing.Size(264, 176)
        Me.fraConfigure.TabIndex = 18
        Me.fraConfigure.TabStop = False
        Me.fraConfigure.Text = " Settings: "
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(944, 550)
        Me.Controls.Add(Me.fraConfigure)
        Me.Controls.Add(Me.txtSharedSecret)
        Me.Controls.Add(Me.lblSharedSecret)
        Me.Controls.Add(Me.txtAPIKey)
        Me.Controls.Add(Me.lblAPIKey)
        Me.Controls.Add(Me.staMessage)
        Me.Controls.Add(Me.imgPreview)
        Me.Controls.Add(Me.fraPhotos)
        Me.Controls.Add(Me.fraPhotoInfo)
        Me.Controls.Add(Me.fraSend)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "UploaderLocation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.UploaderLocation
        Me.Name = "frmMain"
        Me.Text = "ZalviVia"
        Me.fraPhotos.ResumeLayout(False)
        Me.fraPhotoInfo.ResumeLayout(False)
        Me.fraPhotoInfo.PerformLayout()
        Me.fraSend.ResumeLayout(False)
        CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panOperation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panProgress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panDescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraConfigure.ResumeLayout(False)
        Me.fraConfigure.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dlgFolders As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ilsImages As System.Windows.Forms.ImageList
    Friend WithEvents chkRecurseSubdirectories As System.Windows.Forms.CheckBox
    Friend WithEvents cmdAddFolder As System.Windows.Forms.Button
    Friend WithEvents fraPhotoInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTags As System.Windows.Forms.TextBox
    Friend WithEvents lblTags As System.Windows.Forms.Label
    Friend WithEvents fraPhotos As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents fraSend As System.Windows.Forms.GroupBox
    Friend WithEvents chkFriends As System.Windows.Forms.CheckBox
    Friend WithEvents chkFamily As System.Windows.Forms.CheckBox
    Friend WithEvents cmdUpload As System.Windows.Forms.Button
    Friend WithEvents imgPreview As System.Windows.Forms.PictureBox
    Friend WithEvents mnuContext As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuContextRemove As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextRemoveAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextRemoveCustom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextCancel As System.Windows.Forms.MenuItem
    Friend WithEvents staMessage As System.Windows.Forms.StatusBar
    Friend WithEvents panOperation As System.Windows.Forms.StatusBarPanel
    Friend WithEvents panProgress As System.Windows.Forms.StatusBarPanel
    Friend WithEvents panDescription As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuContextLineSeperator1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextLineSeperator2 As System.Windows.Forms.MenuItem
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents optPrivate As System.Windows.Forms.RadioButton
    Friend WithEvents optPublic As System.Windows.Forms.RadioButton
    Friend WithEvents cmdApplyAll As System.Windows.Forms.Button
    Friend WithEvents txtAPIKey As System.Windows.Forms.TextBox
    Friend WithEvents lblAPIKey As System.Windows.Forms.Label
    Friend WithEvents txtAuthToken As System.Windows.Forms.TextBox
    Friend WithEvents lblAuthToken As System.Windows.Forms.Label
    Friend WithEvents txtSharedSecret As System.Windows.Forms.TextBox
    Friend WithEvents lblSharedSecret As System.Windows.Forms.Label
    Friend WithEvents treFiles As System.Windows.Forms.TreeView
    Friend WithEvents cboPhotoset As System.Windows.Forms.ComboBox
    Friend WithEvents lblPhotoset As System.Windows.Forms.Label
    Friend WithEvents cmdAuthenticate As System.Windows.Forms.Button
    Friend WithEvents cmdAbout As System.Windows.Forms.Button
    Friend WithEvents fraConfigure As System.Windows.Forms.GroupBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label

End Class
