Option Explicit On

Public Class frmMain

    '''''Private Classes''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    ''' <summary>
    ''' One PhotoData sits in the Tag of every treFiles node. Other code reaches these fields
    ''' late-bound through Tag, so a renamed field breaks only at run time.
    ''' </summary>
    Private Class PhotoData

        '''''Declare_Public_Variables''''''''''''''''''''''''''''''''''''''''''''

        Public Title As String                      'Holds photo title
        Public Tags As String                       'Holds photo tags
        Public Description As String                'Holds photo description
        Public PrivatePhoto As Boolean              'Represents private/public
        Public Friends As Boolean                   'Represents friends visible
        Public Family As Boolean                    'Represents family visible
        Public Photoset As String                   'Represents name of photoset

        '''''Declare_Public_Methods'''''''''''''''''''''''''''''''''''''''''''''''

        'Sub new represents the constructor for the PhotoData object
        Public Sub New()

            'Initialize public variables
            ' Fields start as empty strings, not Nothing, so the Length tests on Photoset and the
            ' text box assignments work for photos never edited.
            Title = ""
            Tags = ""
            Description = ""
            PrivatePhoto = False
            Friends = False
            Family = False
            Photoset = ""

        End Sub

    End Class


    '''''Declare_Public_Variables''''''''''''''''''''''''''''''''''''''''''''''''

    Private fvDefaultImage As Image                 'Holds a representation of the default image for the preview
    Private fvDefaultImageSize As Size              'Holds the default image size for the preview
    ''' <summary>
    ''' X is the distance from the form's right edge to the preview's left edge, matching the
    ''' preview's Top/Right anchor. This lets CenterPreview keep the preview in place when the form
    ''' width changes.
    ''' </summary>
    Private fvDefaultImagePosition As Point         'Holds the default image position for the preview
    Private fsAppPath As String                     'Holds the path where the app is located
    Private fsPreviousPath As String                'Holds the path that the most recent AddFolder was from
    ''' <summary>
    ''' Used only as a list. Each node's Text is a photoset title entered this session, and its Tag
    ''' is the set's id once an upload has created it, Nothing before that.
    ''' </summary>
    Private fvNewPhotosets As New TreeView          'Holds list of new photosets created this session


    'Sub New() creates frmMain
    Public Sub New()

        'Required by the Windows Form Designer
        InitializeComponent()

    End Sub


    '''''Declare_Methods_Common_to_frmAbout_frmApply_frmAuthenticate'''''''''''''

    Public Sub SetPhotoData(ByVal pvNode As Object, ByVal pnWhichVal As Short, ByVal pfValue As Boolean)

        'Set value in variant object-- selects correct internal variable to set based on parameters
        If Not treFiles.SelectedNode Is Nothing Then

            ' Value codes are shared with SetPhotoStringData: 3 private, 4 friends, 5 family, and
            ' any other value is ignored. When no node is selected, as when DefaultImage clears
            ' the boxes of an empty list, the call does nothing.
            Select Case pnWhichVal

                Case 3 : pvNode.Tag.PrivatePhoto = pfValue
                Case 4 : pvNode.Tag.Friends = pfValue
                Case 5 : pvNode.Tag.Family = pfValue

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Codes are 0 title, 1 tags, 2 description and 6 photoset. Codes 3 to 5 belong to
    ''' SetPhotoData, and anything else is ignored.
    ''' </summary>
    Public Sub SetPhotoStringData(ByVal pvNode As Object, ByVal pnWhichVal As Short, ByVal psValue As String)

        'Set value in variant object-- selects correct internal variable to set based on parameters
        If Not treFiles.SelectedNode Is Nothing Then

            Select Case pnWhichVal

                Case 0 : pvNode.Tag.Title = psValue
                Case 1 : pvNode.Tag.Tags = psValue
                Case 2 : pvNode.Tag.Description = psValue
                Case 6 : pvNode.Tag.Photoset = psValue

            End Select

        End If

    End Sub


    '''''Declare_Methods_Specific_to_frmMain''''''''''''''''''''''''''''''''''''''

    'Sub treFiles_AfterCheck() removes any unchecked images
    Private Sub treFiles_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treFiles.AfterCheck

        ' Any top-level node whose box is unchecked is removed, so unchecking a photo is how it
        ' leaves the list.
        Dim lnCurrent As Integer    'Declare loop variable

        'If the image is unchecked, remove it from the list
        While lnCurrent < treFiles.GetNodeCount(False)
            If treFiles.Nodes(lnCurrent).Checked = False Then
                treFiles.Nodes(lnCurrent).Remove()
            End If
            lnCurrent += 1
        End While

        ' Resets the preview if the list became empty, or selects a node if none is selected.
        DefaultImage()

    End Sub

    'Sub treFiles_DragDrop() handles files dragged from the Explorer to the MainPhotoList
    Private Sub treFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treFiles.DragDrop

        Dim lsDroppedFiles() As String      'Declare dropped files dynamic array
        Dim lhLastDroppedFile As Integer    'Declare number of dropped files
        Dim lnCurrent As Integer            'Declare loop iterator
        Dim lhRecursion As Short            'Declare recursion flag variable
        Dim lsFailures As String            'Declare list of failed names that could not be added

        lsFailures = ""

        'Only execute if the data is a FileDrop format (not source, i.e. listview)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            'Return the dropped Objects (or files)
            lsDroppedFiles = _
                e.Data.GetData(DataFormats.FileDrop)

            'Determine the last index in the array
            lhLastDroppedFile = lsDroppedFiles.GetLength(0) - 1

            'Decide whether or not to recurse
            If chkRecurseSubdirectories.Checked = True Then
                ' 1 makes AddFile descend into every subfolder. 0 adds only a dropped folder's own
                ' files.
                lhRecursion = 1
            Else
                lhRecursion = 0
            End If
            'Cycle through every item that is dropped
            For lnCurrent = 0 To lhLastDroppedFile

                ' Each failure entry starts with a line break, so the message lists one name per
                ' line.
                lsFailures = lsFailures & AddFile(lsDroppedFiles(lnCurrent), lhRecursion)
                StatusLoading(lnCurrent + 1, lhLastDroppedFile + 1)

            Next

            If lsFailures.Length > 0 Then
                MessageBox.Show("The following files could not be opened as images:" & lsFailures, "Sorry...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

            DefaultImage()

        End If

    End Sub

    'Function ResizeDimensions() determines the correct dimensions for the preview picturebox
    Public Function ResizeDimensions(ByVal pvImageSize As Size, ByVal pvNewSize As Size, Optional ByVal pfAdaptive As Boolean = True) As Size

        ' Returns the largest size with the image's aspect ratio that fits pvNewSize. Example: an
        ' 800x600 image in 264x224 gives ratio 1.333. Since 224*1.333 = 299 exceeds 264, the width
        ' is capped, giving 264x198. With pfAdaptive the same fit is also computed for the
        ' container turned sideways (224x264, giving 224x168), and the larger area wins: 52272
        ' beats 37632, so 264x198 is returned.
        Dim lnInverseAspectRatio As Double  'Holds the aspect ratio of the source image
        Dim lvSquareFit As Size             'Holds size for the standard fit
        Dim lvPortraitFit As Size           'Holds size for the admitted flipped fit

        'If pfAdaptive, a switch will occur depending on what style of image is fit best
        '   therefore recursion is necessary
        If pfAdaptive Then

            'The inverse aspect ratio (useful for this application)
            lnInverseAspectRatio = pvImageSize.Width / pvImageSize.Height

            'Proper image dimension determination (Actual picture)
            If (pvNewSize.Height * lnInverseAspectRatio <= pvNewSize.Width) Then

                lvSquareFit.Height = pvNewSize.Height
                ' Assigning the Double result to the Integer fields of Size rounds it to a whole
                ' pixel.
                lvSquareFit.Width = pvNewSize.Height * lnInverseAspectRatio

            Else

                lvSquareFit.Width = pvNewSize.Width
                lvSquareFit.Height = pvNewSize.Width / lnInverseAspectRatio

            End If

            'Recursive call to determine the flipped fit-- will conform to a landscape change
            lvPortraitFit = ResizeDimensions(pvImageSize, New Size(pvNewSize.Height, pvNewSize.Width), False)

            'Select which provides the greatest size in relation to the other
            If (lvSquareFit.Width * lvSquareFit.Height >= lvPortraitFit.Width * lvPortraitFit.Height) Then

                ' On equal areas the unturned fit is kept.
                ResizeDimensions = lvSquareFit

            Else

                ResizeDimensions = lvPortraitFit

            End If

            'Otherwise, this is a simple, fit to container
        Else

            'The inverse aspect ratio (useful for this application)
            lnInverseAspectRatio = pvImageSize.Width / pvImageSize.Height

            'Proper image dimension determination (Actual picture)
            If (pvNewSize.Height * lnInverseAspectRatio <= pvNewSize.Width) Then

                ResizeDimensions.Height = pvNewSize.Height
                ResizeDimensions.Width = pvNewSize.Height * lnInverseAspectRatio

            Else

                ResizeDimensions.Width = pvNewSize.Width
                ResizeDimensions.Height = pvNewSize.Width / lnInverseAspectRatio

            End If

        End If

    End Function

    'Function AddFile() adds a file to the list of loaded images
    Public Function AddFile(ByVal psFileName As String, Optional ByVal phRecurseDirectories As Short = 0) As String

        ' Returns the names that could not be added, each preceded by a line break, or an empty
        ' string if all went in. The path is first tried as an image. Any exception, including the
        ' one a folder path raises, falls through to folder handling. phRecurseDirectories: 0 adds
        ' a folder's own files, 1 also descends into every subfolder, and 2 treats the path as a
        ' single file and never opens it as a folder.
        Dim lvCurrentImage As Image                     'Holds a dummy variable for checking images
        Dim lhTagStart As Integer                       'Determines the position of the phoho caption, if present (Obsolete-may have future value only after metadata retrieval is completed)
        Dim lvException As Exception                    'Holds exception when the file may or may not be an image
        Dim lnCurrent, lnCurrentEnd As Integer          'Holds loop current and end variables
        Dim lsCurrentDirectory As String                'Holds the current directory being recursed
        Dim lvFiles As IO.FileInfo()                    'Holds the list of files within the current directory
        Dim lvDirectories As IO.DirectoryInfo()         'Holds the list of directories within the current directory
        Dim lvError As Exception                        'Holds issues with reading directory information
        Dim lvCurrentDir As IO.DirectoryInfo            'Temporary object for DirectoryInfo when recursing directories
        Dim lsFailures As String                        'List of failed names that could not be opened as images

        lsFailures = ""                                 'Initialize empty failure list

        'Show the wait cursor
        Me.Cursor = Cursors.WaitCursor

        'Add text by trying to create a bitmap of the file, and inserting the file name and filepath
        Try

            'Determine if this file is already in the list
            If Not InTree(psFileName, treFiles) Then

                'Try to create a dummy image (if fails, will drop to exception)
                lvCurrentImage = New Bitmap(psFileName)
                ' The bitmap only proves the file decodes. Disposing it at once releases the file
                ' and the GDI+ memory before the next file is tried.
                lvCurrentImage.Dispose()

                'Add the image path
                treFiles.Nodes.Add(psFileName, psFileName.Remove(0, psFileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1))
                ' The node key and Name hold the full path, which is what preview, upload and open
                ' read. The text shown is only the part after the last directory separator, so
                ' "C:\Pics\cat.jpg" shows "cat.jpg". The key also lets InTree skip a path already
                ' in the list.
                treFiles.Nodes(psFileName).Name = psFileName

                'Add the object data
                treFiles.Nodes(psFileName).Tag = New PhotoData

                'Determine position of title in database-- Note: if metadata is not retrieval-ready, caption stripping is basic
                lhTagStart = treFiles.Nodes(psFileName).Text.LastIndexOf(".")

                ' Strips the extension only when at most four characters follow the last dot.
                ' "cat.jpg" (length 7, dot at 3, 3 > 1) gives title "cat", and "photo.jpeg" gives
                ' "photo". "archive.backup" (dot at 7, not > 8) keeps the empty title from
                ' PhotoData.
                If lhTagStart >= 0 And lhTagStart > treFiles.Nodes(psFileName).Text.Length - 6 Then

                    treFiles.Nodes(psFileName).Tag.Title = treFiles.Nodes(psFileName).Text.Remove(lhTagStart, treFiles.Nodes(psFileName).Text.Length - lhTagStart)

                End If

                'Check the new node
                treFiles.Nodes(psFileName).Checked = True
                treFiles.Refresh()

            End If

        Catch lvException

            'Recursion handling
            If phRecurseDirectories <> 2 Then

                ' Only reached for paths that did not open as images. With flag 2 nothing is
                ' recorded, so non-image files met inside a folder are skipped silently. Only a
                ' top-level path that is neither an image nor a readable folder is reported.
                Try

                    'Parse folder contents
                    With New IO.DirectoryInfo(psFileName)

                        'Declare folder variables
                        lvFiles = .GetFiles
                        lvDirectories = .GetDirectories
                        ' Appends a directory separator only when it is missing, so a drive root like
                        ' "C:\" is not doubled.
                        If psFileName.EndsWith(IO.Path.DirectorySeparatorChar) Then lsCurrentDirectory = psFileName Else lsCurrentDirectory = psFileName & IO.Path.DirectorySeparatorChar

                        'Add the files of this directory
                        lnCurrentEnd = lvFiles.GetLength(0) - 1
                        For lnCurrent = 0 To lnCurrentEnd

                            'This only adds the current file -- no recursion takes place
                            lsFailures = lsFailures & AddFile(lsCurrentDirectory & lvFiles(lnCurrent).Name, 2)
                            ' The count restarts for every folder visited, so the status shows
                            ' progress within the current folder only.
                            StatusLoading(lnCurrent + 1, lnCurrentEnd + 1)
                            ' Lets the window repaint during long folders. Other UI events,
                            ' including further drops and clicks, can run in the middle of this
                            ' loop.
                            Application.DoEvents()

                        Next lnCurrent

                        'Add the directories of this directory
                        For Each lvCurrentDir In lvDirectories

                            ' With flag 0, subfolders are passed with flag 2. They fail as images
                            ' and are then not parsed, so they are skipped without a report.
                            If phRecurseDirectories = 0 Then
                                lsFailures = lsFailures & AddFile(lsCurrentDirectory & lvCurrentDir.Name, 2)
                            Else
                                lsFailures = lsFailures & AddFile(lsCurrentDirectory & lvCurrentDir.Name, phRecurseDirectories)
                            End If

                        Next lvCurrentDir

                    End With

                Catch lvError

                    'If this fails, insert its failure to the failure list
                    lsFailures = lsFailures & vbCrLf & psFileName

                End Try

            End If

        End Try

        'Set the cursors back to default
        Me.Cursor = Cursors.Default

        'Return the list of failures
        Return lsFailures

    End Function

    'Function InTree() returns a boolean value for if the desired file is in treFiles
    Public Function InTree(ByVal psDataToFind As String, ByVal pvTree As TreeView) As Boolean

        ' Lookup is by node key, which AddFile sets to the full path.
        Return pvTree.Nodes.ContainsKey(psDataToFind)

    End Function

    'Function IsDir() checks to see if a given path is a directory
    Public Function IsDir(ByVal psPath As String) As Boolean

        ' Returns False both for a path that is not an existing folder and for one the
        ' DirectoryInfo constructor rejects.
        Try

            'Try to create a Directory Info object
            Dim loDir As New IO.DirectoryInfo(psPath)

            'If it works, it's an existing directory

            If loDir.Exists Then

                Return True

            Else

                Return False

            End If

        Catch lvException As Exception

            Return False

        End Try

    End Function

    'Sub treFiles_AfterSelect() Handles the display of new images (also facilitates removal of invalid old ones)
    Private Sub treFiles_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treFiles.AfterSelect

        Dim lvException As Exception                            'Holds exception of old image that cannot be read
        Dim lvPreviousImage As Image                            'Holds the preview being replaced

        Try

            ' The previous preview is disposed once it is replaced, so its memory and file
            ' handle are freed, and it stays on show when the new photo cannot be read.
            lvPreviousImage = imgPreview.Image
            imgPreview.Image = New Bitmap(treFiles.SelectedNode.Name)
            If Not lvPreviousImage Is Nothing Then lvPreviousImage.Dispose()

            'Populate the photoset information if it exists, else use defaults
            txtTitle.Text = treFiles.SelectedNode.Tag.Title
            txtTags.Text = treFiles.SelectedNode.Tag.Tags
            txtDescription.Text = treFiles.SelectedNode.Tag.Description
            cboPhotoset.Text = treFiles.SelectedNode.Tag.Photoset

            ' Setting the option buttons fires their CheckedChanged handlers. These write
            ' PrivatePhoto back to this node and reset the Friends/Family boxes (unchecked for
            ' private, indeterminate for public, which also clears the node's flags). The two lines
            ' below must run after them so the stored values are what the boxes show.
            optPrivate.Checked = treFiles.SelectedNode.Tag.PrivatePhoto
            optPublic.Checked = Not treFiles.SelectedNode.Tag.PrivatePhoto

            If optPrivate.Checked Then

                If treFiles.SelectedNode.Tag.Friends Then chkFriends.CheckState = CheckState.Checked Else chkFriends.CheckState = CheckState.Unchecked
                If treFiles.SelectedNode.Tag.Family Then chkFamily.CheckState = CheckState.Checked Else chkFamily.CheckState = CheckState.Unchecked

            End If

            ' Fits the photo into the default preview box without the sideways alternative,
            ' keeping the box's orientation.
            imgPreview.Size = ResizeDimensions(imgPreview.Image.Size, fvDefaultImageSize, False)

            CenterPreview()
            panOperation.Text = "Displaying Image..."
            ' The index is the node's place in the sorted list, counted from 1.
            panProgress.Text = (treFiles.SelectedNode.Index + 1).ToString & " of " & treFiles.GetNodeCount(False).ToString
            panDescription.Text = "Dimensions: " & imgPreview.Image.Width.ToString & " x " & imgPreview.Image.Height.ToString & " pixels "

        Catch lvException

            MessageBox.Show("The following image can no longer be opened:" & vbCrLf & treFiles.SelectedNode.Name & vbCrLf & vbCrLf & "It will be removed from this list.", "Sorry...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' This removes the selected node, which is the unreadable one. Any further unreadable
            ' file is reported and removed the same way when it becomes selected.
            mnuContextRemove_Click(Nothing, Nothing)

        End Try

    End Sub

    'Sub ShowDragIcon() deals with showing the Drag icon during a drag and drop operation
    Public Sub ShowDragIcon(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treFiles.DragEnter

        'If files are being dragged, change icon to a copy
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            ' Only file drops get the Copy effect; with None the tree does not raise DragDrop.
            e.Effect = DragDropEffects.Copy

        Else

            e.Effect = DragDropEffects.None

        End If

    End Sub

    Private Sub DropDraggedText(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtTitle.DragDrop, txtTags.DragDrop, txtDescription.DragDrop, txtSharedSecret.DragDrop, txtAuthToken.DragDrop, txtAPIKey.DragDrop

        'Only execute if the data is a text format (not source, i.e. listview)
        If e.Data.GetDataPresent(DataFormats.StringFormat) Then

            ' KeyState 4 is the Shift bit. Because this is an equality test, text is appended only
            ' when Shift is held alone, and any other combination replaces the text.
            If e.KeyState = 4 Then

                'Append text if desired
                sender.Text = sender.Text + " " + e.Data.GetData(DataFormats.StringFormat)

            Else

                'Add text
                sender.Text = e.Data.GetData(DataFormats.StringFormat)

            End If

            'Always place cursor to the end of the text selection
            sender.SelectionStart = sender.Text.Length

        End If

    End Sub

    'Sub ShowDragIconForText() deals with showing the Drag icon during a drag and drop operation
    Public Sub ShowDragIconForText(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtTitle.DragEnter, txtTags.DragEnter, txtDescription.DragEnter, txtSharedSecret.DragEnter, txtAuthToken.DragEnter, txtAPIKey.DragEnter

        'If text is being dragged, change icon to a copy
        If e.Data.GetDataPresent(DataFormats.StringFormat) Then

            e.Effect = DragDropEffects.Copy

        Else

            e.Effect = DragDropEffects.None

        End If

    End Sub

    'Sub imgPreview_DoubleClick() opens the image in the system's default image editor
    Private Sub imgPreview_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgPreview.DoubleClick, mnuContextOpen.Click

        ' UseShellExecute opens the file with whatever program is associated with its type.
        Dim lvFile As New ProcessStartInfo() 'Hold the execution variables

        'Set the environment
        If Not treFiles.SelectedNode Is Nothing Then

            lvFile.FileName = treFiles.SelectedNode.Name
            lvFile.WindowStyle = ProcessWindowStyle.Normal
            lvFile.UseShellExecute = True
            StartWithDefaultProgram(lvFile)

        End If

    End Sub

    'Sub frmMain_FormClosing() shuts down frmMain
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Restoring the normal window state first means the saved Size, and the Location bound to
        ' settings, are the restored bounds rather than those of a maximized or minimized window.
        Me.WindowState = FormWindowState.Normal

        'Use reasonable defaults for the location settings
        My.Settings.UploaderAuthToken = txtAuthToken.Text
        My.Settings.UploaderSize = Me.Size
        My.Settings.UploaderPreviousPath = fsPreviousPath
        My.Settings.Save()

    End Sub

    'Sub frmMain_Load() launches frmMain
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lsCommandLinePaths() As String  'Declare command-line paths array
        Dim lhLastCLPath As Integer         'Declare last command-line path index
        Dim lnCurrent As Integer            'Declare loop iterator
        Dim lhRecursion As Short            'Declare recursion flag variable
        Dim lsFailures As String            'Declare list of failed names that could not be added

        lsFailures = ""

        ' Element 0 is the executable's own path, which is why the loop below starts at 1. With
        ' three paths given, the status counts "1 of 3" to "3 of 3".
        lsCommandLinePaths = System.Environment.GetCommandLineArgs()
        lhLastCLPath = lsCommandLinePaths.GetLength(0) - 1

        txtAuthToken.Text = My.Settings.UploaderAuthToken

        'Set load location to experimental
        Me.MinimumSize = Me.Size
        Me.Size = My.Settings.UploaderSize
        fsPreviousPath = My.Settings.UploaderPreviousPath
        ' Keeps the trailing backslash: "C:\App\tool.exe" gives "C:\App\".
        fsAppPath = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\") + 1)

        'Hide mnuContextRemoveCustom
        mnuContextRemoveCustom.Visible = False

        'Keep an instance of the default image for use as preview
        fvDefaultImage = imgPreview.Image.Clone
        fvDefaultImageSize = imgPreview.Size

        'Remember the preview's default position
        fvDefaultImagePosition.X = Me.Width - imgPreview.Left
        fvDefaultImagePosition.Y = imgPreview.Top
        CenterPreview()

        'Initialize statuses
        StatusReady()

        'Make form visible before loading images (ui responsiveness)
        Me.Visible = True
        ' Lets the form paint before a possibly long command-line load starts.
        Application.DoEvents()

        'Decide whether or not to recurse
        If chkRecurseSubdirectories.Checked = True Then
            lhRecursion = 1
        Else
            lhRecursion = 0
        End If

        'Cycle through every item that is given on the command line
        For lnCurrent = 1 To lhLastCLPath

            lsFailures = lsFailures & AddFile(lsCommandLinePaths(lnCurrent), lhRecursion)
            StatusLoading(lnCurrent, lhLastCLPath)

        Next

        If lsFailures.Length > 0 Then
            MessageBox.Show("The following files could not be opened as images:" & lsFailures, "Sorry...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        DefaultImage()

    End Sub

    'Sub CenterPreview() keeps the preview picture centered
    Public Sub CenterPreview()

        'Replace the original image in the picturebox
        imgPreview.Left = ((Me.Width - fvDefaultImagePosition.X) + (fvDefaultImageSize.Width / 2) - (imgPreview.Width / 2))
        ' Centers the current preview inside the default box. Example: with the 264x224 default
        ' box and a 264x198 preview, Top is the saved Y plus 112 - 99 = 13, and Left is the box's
        ' own left edge.
        imgPreview.Top = fvDefaultImagePosition.Y + ((fvDefaultImageSize.Height / 2) - (imgPreview.Height / 2))

    End Sub

    'Sub cmdAddFolder_Click() launches the local folder browser and adds a file
    Private Sub cmdAddFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddFolder.Click

        Dim lhRecursion As Short    'Declare recursion flag variable
        Dim lsFailures As String    'Holds failures of adding files

        Try

            dlgFolders.SelectedPath = fsPreviousPath

        Catch lvException As Exception

            'Do nothing, it does a great job of selecting on its own, usually

        End Try

        dlgFolders.Description = vbCrLf & "Select a folder containing images:"
        dlgFolders.ShowNewFolderButton = False

        ' Any result other than Cancel goes on to add the folder.
        If dlgFolders.ShowDialog = Windows.Forms.DialogResult.Cancel Then

            'Cancel the add image process if the dialog is cancelled
            Exit Sub

        Else

            ' Remembered for the next dialog and saved in settings on close.
            fsPreviousPath = dlgFolders.SelectedPath

        End If

        'Decide whether or not to recurse
        If chkRecurseSubdirectories.Checked = True Then
            lhRecursion = 1
        Else
            lhRecursion = 0
        End If

        'Add the chosen file
        lsFailures = AddFile(dlgFolders.SelectedPath, lhRecursion)

        If lsFailures.Length > 0 Then
            MessageBox.Show("The following files could not be opened as images:" & lsFailures, "Sorry...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        DefaultImage()

    End Sub

    'Sub treFiles_MouseUp() handles the display of the ContextMenu for the TreeView
    Private Sub treFiles_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treFiles.MouseUp

        'Only show the ContextMenu if the user right-clicks a node
        If e.Button = Windows.Forms.MouseButtons.Right Then

            'Select the node that the user made
            If treFiles.GetNodeAt(e.X, e.Y) IsNot Nothing Then treFiles.SelectedNode = treFiles.GetNodeAt(e.X, e.Y)

            'Enable the context menu options
            If Not treFiles.SelectedNode Is Nothing Then

                ' A right-click on empty space leaves the previous selection in place, so the menu
                ' still acts on that node.
                mnuContextRemove.Enabled = True
                mnuContextRemoveAll.Enabled = True
                mnuContextRemoveCustom.Enabled = True
                mnuContextOpen.Enabled = True

            Else

                mnuContextRemove.Enabled = False
                mnuContextRemoveAll.Enabled = False
                mnuContextRemoveCustom.Enabled = False
                mnuContextOpen.Enabled = False

            End If

            'Pop up the context menu
            mnuContext.Show(treFiles, New System.Drawing.Point(e.X, e.Y))

        End If

    End Sub

    'Sub StatusReady() sets the window's status bar to report a "Ready" status
    Public Sub StatusReady()

        'Initialize the statusbar panels to show "Ready"
        panOperation.Text = "Ready..."
        panProgress.Text = ""
        panDescription.Text = ""

        'Decide whether the popup options should be visible
        EnableDisableUpload()

    End Sub

    'Sub StatusLoading() sets the window's status bar to report a "Loading" status
    Public Sub StatusLoading(ByVal piImageNumber As Integer, ByVal piTotalImages As Integer)

        'Initialize the statusbar panels to show "Loading"
        panOperation.Text = "Loading Image..."
        panProgress.Text = piImageNumber.ToString & " of " & piTotalImages.ToString
        panDescription.Text = ""

    End Sub

    'Sub StatusDisplaying() sets the window's status bar to report a "Displaying" status
    Public Sub StatusDisplaying()

        'Initialize the statusbar panels to show "Displaying"
        panOperation.Text = "Displaying Image..."
        panProgress.Text = (treFiles.SelectedNode.Index + 1).ToString & " of " & treFiles.GetNodeCount(False).ToString
        panDescription.Text = "Dimensions: " & imgPreview.Image.Width.ToString & " x " & imgPreview.Image.Height.ToString & " pixels "

        'Decide whether the popup options should be visible
        EnableDisableUpload()

    End Sub

    'Sub StatusProcessing() sets the window's status bar to report a "Processing" status
    Public Sub StatusProcessing(ByVal piImageNumber As Integer, ByVal piTotalImages As Integer)

        'Initialize the statusbar panels to show "Processing"
        panOperation.Text = "Uploading Image..."
        panProgress.Text = piImageNumber.ToString & " of " & piTotalImages.ToString
        panDescription.Text = ""

    End Sub

    'Sub DefaultImage() adjusts the display image to inform the user the proper course of action
    Public Sub DefaultImage()

        If treFiles.GetNodeCount(False) = 0 Then

            'If there are no images in the list, check to insert the original default image
            imgPreview.Image.Dispose()
            ' A copy is shown so the kept default image is never disposed by later preview
            ' changes.
            imgPreview.Image = New Bitmap(fvDefaultImage)
            imgPreview.Size = imgPreview.Image.Size
            txtTitle.Text = ""
            txtTags.Text = ""
            txtDescription.Text = ""
            optPublic.Checked = True

            'Recenter and refresh image
            StatusReady()
            CenterPreview()

        ElseIf treFiles.SelectedNode Is Nothing Then

            'If there are images in the list, make sure one is selected
            treFiles.SelectedNode = treFiles.Nodes(0)
            ' Selecting the node raises AfterSelect, which loads the preview and status.
            treFiles.Focus()

        Else

            'Refresh status data
            StatusDisplaying()

        End If

    End Sub

    'Sub EnableDisableUpload() will decide whether to enable cmdUpload
    Public Sub EnableDisableUpload()

        'Don't upload unless:
        '   *Images exist
        If treFiles.GetNodeCount(False) > 0 Then

            'Show the PhotoInfo menu
            fraPhotoInfo.Enabled = True

            'Enable only with a valid API existenance
            If (txtAPIKey.Text.Length > 0 And txtSharedSecret.Text.Length > 0 And txtAuthToken.Text.Length > 0) Then

                ' Upload needs the API key, shared secret and token all non-empty; photos alone
                ' are not enough.
                cmdUpload.Enabled = True

            Else

                'If the API is not valid, disable upload
                cmdUpload.Enabled = False

            End If

        Else

            'Disable the options
            fraPhotoInfo.Enabled = False
            cmdUpload.Enabled = False

        End If

    End Sub

    'Sub mnuContextRemove_Click() removes an image from the list
    Private Sub mnuContextRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContextRemove.Click

        'Remove the selected photo from the list
        treFiles.SelectedNode.Remove()
        DefaultImage()

    End Sub

    'Sub mnuContextRemoveAll_Click() removes all images from the list
    Private Sub mnuContextRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContextRemoveAll.Click

        'Remove all photos from the list
        treFiles.Nodes.Clear()
        DefaultImage()

    End Sub

    'Sub treFiles_KeyDown() handles the removal of items or launch of forms
    Private Sub treFiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles treFiles.KeyDown

        Dim lnLeft As Integer       'Temporary placeholder for node x location
        Dim lnBottom As Integer     'Temporary placeholder for node y location

        'If there is a selected node, perform the functions
        If Not treFiles.SelectedNode Is Nothing Then

            Select Case e.KeyCode

                Case Keys.Apps

                    'Determine x,y for the context menu
                    lnLeft = treFiles.SelectedNode.Bounds.Left
                    ' One pixel above the bottom keeps the point on the node itself. Coordinates
                    ' are clamped to 0 when the node is scrolled above the view.
                    lnBottom = treFiles.SelectedNode.Bounds.Bottom - 1
                    If lnLeft < 0 Then lnLeft = 0
                    If lnBottom < 0 Then lnBottom = 0

                    ' Reuses the right-click path, which selects the node at that point and shows
                    ' the menu.
                    treFiles_MouseUp(Nothing, New MouseEventArgs(Windows.Forms.MouseButtons.Right, 1, lnLeft, lnBottom, 0))

                Case Keys.Delete

                    If e.Shift Then 'Shift-Del deletes all
                        mnuContextRemoveAll_Click(Nothing, Nothing)
                    Else    'Del deletes individual image
                        mnuContextRemove_Click(Nothing, Nothing)
                    End If

                Case Keys.Enter

                    ' Plain Enter does nothing; Ctrl or Alt must be held to open the file.
                    If e.Control Or e.Alt Then
                        imgPreview_DoubleClick(Nothing, Nothing)
                    End If

            End Select

        End If

    End Sub

    'Sub cmdUpload_Click() uploads the images to Flickr
    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        Dim lsFailures As String = ""   'Holds failures of creating albums
        Dim lvFlickr As FlickrNet.Flickr    'Declare flickr instance
        Dim lnCurrent, lnCurrentEnd As Integer  'Declares loop iteration veriables
        Dim lsResponse As String            'Declares the response to the create operation

        ' The panels are disabled because DoEvents in the loop lets the UI run, and edits or
        ' removals mid-upload would change the nodes being read.
        fraPhotos.Enabled = False
        fraPhotoInfo.Enabled = False
        fraSend.Enabled = False

        Try

            lvFlickr = New FlickrNet.Flickr(txtAPIKey.Text, txtSharedSecret.Text, txtAuthToken.Text)
            ' treFiles is sorted by text, so photos upload in file-name order, not the order they
            ' were added. The count is taken once before the loop.
            lnCurrentEnd = treFiles.GetNodeCount(False) - 1
            For lnCurrent = 0 To lnCurrentEnd

                'Make the associated real image visible
                treFiles.SelectedNode = treFiles.Nodes(lnCurrent)

                'Update the statusbar
                StatusProcessing(lnCurrent + 1, lnCurrentEnd + 1)

                'Allow UI redraw
                Application.DoEvents()

                ' Each photo has its own handler, so one failure is recorded and the loop moves
                ' on. The public flag passed to UploadPicture is the inverse of PrivatePhoto.
                Try

                    'Upload the photo
                    lsResponse = lvFlickr.UploadPicture(treFiles.Nodes(lnCurrent).Name, treFiles.Nodes(lnCurrent).Tag.Title, treFiles.Nodes(lnCurrent).Tag.Description, treFiles.Nodes(lnCurrent).Tag.Tags, Not treFiles.Nodes(lnCurrent).Tag.PrivatePhoto, treFiles.Nodes(lnCurrent).Tag.Family, treFiles.Nodes(lnCurrent).Tag.Friends)

                    'Upload it to its photoset
                    If treFiles.Nodes(lnCurrent).Tag.Photoset.Length > 0 Then

                        ' An empty id means the set exists neither among this session's created
                        ' sets nor on the account. Each lookup may list all of the account's
                        ' photosets, and this line and the next look it up twice.
                        If SetExistsOnFlickr(treFiles.Nodes(lnCurrent).Tag.Photoset).Length > 0 Then

                            'This set already exists on flickr, just add it
                            lvFlickr.PhotosetsAddPhoto(SetExistsOnFlickr(treFiles.Nodes(lnCurrent).Tag.Photoset), lsResponse)

                        Else

                            'Otherwise, photoset must be created, update the id, then refresh the photosets
                            UpdateId(lvFlickr.PhotosetsCreate(treFiles.Nodes(lnCurrent).Tag.Photoset, lsResponse).PhotosetId, treFiles.Nodes(lnCurrent).Tag.Photoset)
                            ' Creating a set needs a first photo, so the photo just uploaded
                            ' becomes its first member. UpdateId stores the new id with the
                            ' session entry, so the next photo naming the same set is added to it
                            ' instead of creating another.
                            UpdatePhotosets()

                        End If

                    End If

                Catch ex As Exception

                    'This means the user probably updated an image/metadata to an already existing image at some step
                    lsFailures = lsFailures & vbCrLf & "Could not upload: " & treFiles.Nodes(lnCurrent).Text

                End Try

            Next lnCurrent

            'Report the photos that could not be uploaded
            If lsFailures.Length > 0 Then
                MessageBox.Show("Errors occured while uploading." + lsFailures, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception

            'Report the error
            MessageBox.Show("Errors occured while uploading. (" + ex.Message + ")" + lsFailures, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

        ' Session entries that never got an id, or that the account listing now shows, are
        ' dropped. The combobox is then rebuilt.
        CleanNewPhotosets()
        UpdatePhotosets()
        fraPhotos.Enabled = True
        fraPhotoInfo.Enabled = True
        fraSend.Enabled = True

        StatusDisplaying()

    End Sub

    Public Sub UpdateId(ByVal psSetId As String, ByVal psTitle As String)

        Dim lnCurrentPosition As Integer    'Holds current position in search of element matching psTitle

        'See where in the list of newsets this title exists, then update the tag
        For lnCurrentPosition = 0 To fvNewPhotosets.Nodes.Count - 1

            'After finding a match, update the tag
            If fvNewPhotosets.Nodes(lnCurrentPosition).Text = psTitle Then

                ' Only the first entry with this title gets the id. A title with no session entry
                ' is left unrecorded.
                fvNewPhotosets.Nodes(lnCurrentPosition).Tag = psSetId
                Exit For    'Don't waste time...

            End If

        Next lnCurrentPosition

    End Sub

    ''' <summary>
    ''' Walks backwards so removing a node does not shift the ones still to be visited. Or does not
    ''' short-circuit, so each pass asks the account for its photoset list even when the Tag is
    ''' empty.
    ''' </summary>
    Public Sub CleanNewPhotosets()

        Dim lnCurrentPosition As Integer    'Holds current position in the list of new photosets

        'Remove any nodes from this list whose ID is now stored in the photosets collection
        For lnCurrentPosition = fvNewPhotosets.Nodes.Count - 1 To 0 Step -1

            'Remove the current node if it has no ID or its photoset is now visible on Flickr
            If (fvNewPhotosets.Nodes(lnCurrentPosition).Tag = Nothing) Or (SetVisibleOnFlickr(fvNewPhotosets.Nodes(lnCurrentPosition).Text).Length > 0) Then
                fvNewPhotosets.Nodes(lnCurrentPosition).Remove()
            End If

        Next lnCurrentPosition

    End Sub

    'Sub chkFriends_Click() deals with among the three possible states for this object
    Private Sub chkFriends_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFriends.Click

        'If it is checked or unchecked, simply toggle it
        If Not (chkFriends.CheckState = CheckState.Indeterminate) Then

            ' Both boxes have AutoCheck off, so this handler does the toggling itself. Clicking
            ' the box while it is indeterminate (a public photo) makes the photo private and
            ' checks the box. optPrivate's handler first unchecks both boxes, so only the clicked
            ' one ends up checked.
            If chkFriends.CheckState = CheckState.Checked Then

                chkFriends.CheckState = CheckState.Unchecked
                SetPhotoData(treFiles.SelectedNode, 4, False)


            ElseIf chkFriends.CheckState = CheckState.Unchecked Then

                chkFriends.CheckState = CheckState.Checked
                SetPhotoData(treFiles.SelectedNode, 4, True)

            End If

        Else

            'If the checkbox is indeterminate, switch to private and check it
            optPrivate.Checked = True
            chkFriends.CheckState = CheckState.Checked
            SetPhotoData(treFiles.SelectedNode, 4, True)

        End If

    End Sub

    'Sub chkFamily_Click() deals with among the three possible states for this object
    Private Sub chkFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFamily.Click

        'If it is checked or unchecked, simply toggle it
        If Not (chkFamily.CheckState = CheckState.Indeterminate) Then

            ' Same rules as chkFriends_Click, applied to the family flag.
            If chkFamily.CheckState = CheckState.Checked Then

                chkFamily.CheckState = CheckState.Unchecked
                SetPhotoData(treFiles.SelectedNode, 5, False)

            ElseIf chkFamily.CheckState = CheckState.Unchecked Then

                chkFamily.CheckState = CheckState.Checked
                SetPhotoData(treFiles.SelectedNode, 5, True)

            End If

        Else

            'If the checkbox is indeterminate, switch to private and check it
            optPrivate.Checked = True
            chkFamily.CheckState = CheckState.Checked
            SetPhotoData(treFiles.SelectedNode, 5, True)

        End If

    End Sub

    ''' <summary>
    ''' Runs on both check and uncheck, recording PrivatePhoto for the selected node each time.
    ''' Checking it clears the Friends/Family boxes on screen, but the stored flags are not touched
    ''' here.
    ''' </summary>
    Private Sub optPrivate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPrivate.CheckedChanged

        'If checked, restore nonindeterminite status
        If optPrivate.Checked Then

            chkFamily.CheckState = CheckState.Unchecked
            chkFriends.CheckState = CheckState.Unchecked

        End If

        SetPhotoData(treFiles.SelectedNode, 3, optPrivate.Checked)

    End Sub

    Private Sub optPublic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPublic.CheckedChanged

        'If checked, restore addition setting overwrites
        If optPublic.Checked Then

            ' Indeterminate shows the Friends/Family options as not applying to a public photo,
            ' and their stored flags are cleared, as the boxes show when it turns private again.
            chkFamily.CheckState = CheckState.Indeterminate
            chkFriends.CheckState = CheckState.Indeterminate
            SetPhotoData(treFiles.SelectedNode, 4, False)
            SetPhotoData(treFiles.SelectedNode, 5, False)

        End If

    End Sub

    ''' <summary>
    ''' Re-evaluates whether Upload can be enabled whenever a credential field changes.
    ''' </summary>
    Private Sub txtAPIKey_txtSharedSecret_txtAuthToken_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAPIKey.TextChanged, txtSharedSecret.TextChanged, txtAuthToken.TextChanged

        'Keep on/off status of the Upload button updated as API info is given
        EnableDisableUpload()

    End Sub

    'Sub cmdApplyAll_Click() launches frmApply
    Private Sub cmdApplyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplyAll.Click

        Dim loApplyForm As New frmApply

        loApplyForm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Writes on every keystroke, and also when AfterSelect fills the box, which stores the same
    ''' value back.
    ''' </summary>
    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged

        SetPhotoStringData(treFiles.SelectedNode, 0, txtTitle.Text)

    End Sub

    Private Sub txtTags_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTags.TextChanged

        SetPhotoStringData(treFiles.SelectedNode, 1, txtTags.Text)

    End Sub

    Private Sub txtDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged

        SetPhotoStringData(treFiles.SelectedNode, 2, txtDescription.Text)

    End Sub

    ''' <summary>
    ''' Entering the box makes a request to the service each time.
    ''' </summary>
    Private Sub cboPhotoset_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPhotoset.Enter

        'Upon entering the box, refresh the contents of the combobox
        UpdatePhotosets()

    End Sub

    ''' <summary>
    ''' The box is cleared before the account is asked, so if the listing fails it holds only this
    ''' session's new set names. Every call makes a new request with the current credentials.
    ''' </summary>
    Public Sub UpdatePhotosets()

        Dim liCurrent As Integer                                    'Holds iterator for photoset list
        Dim lvPhotosets As FlickrNet.Photosets = Nothing            'Holds the list of photosets
        Dim lvFlickr As FlickrNet.Flickr = _
            New FlickrNet.Flickr(txtAPIKey.Text, _
                                txtSharedSecret.Text, _
                                txtAuthToken.Text)                  'Flickr instance for checking current api information

        'Clear options from combobox and add photosets
        cboPhotoset.Items.Clear()

        'Try to execute, leave old values if it fails
        Try

            'Set photosets to all photosets
            lvPhotosets = lvFlickr.PhotosetsGetList

            'Iterate entire photoset collection and add each to the combobox
            For liCurrent = 0 To lvPhotosets.PhotosetCollection.GetLength(0) - 1

                'Add the photoset to combobox
                cboPhotoset.Items.Add(lvPhotosets.PhotosetCollection.GetValue(liCurrent).Title)

            Next liCurrent

        Catch ex As Exception

            'Do nothing

        End Try

        'Now add recently photosets for this session
        For liCurrent = 0 To fvNewPhotosets.Nodes.Count - 1

            'Add the list of new sets created independently of the Flickr API
            cboPhotoset.Items.Add(fvNewPhotosets.Nodes(liCurrent).Text)

        Next liCurrent

    End Sub

    ''' <summary>
    ''' Checks session entries only, whether or not they already have an id.
    ''' </summary>
    Public Function SetExistsInNewPhotosets(ByVal psTitle As String) As Boolean

        Dim liCurrent As Integer    'Declare iterator

        'See if title exists in the independent photoset cache
        For liCurrent = 0 To fvNewPhotosets.Nodes.Count - 1

            If fvNewPhotosets.Nodes(liCurrent).Text = psTitle Then Return True

        Next liCurrent

        Return False

    End Function

    ''' <summary>
    ''' Returns the id of the first account photoset with exactly this title. It returns an empty
    ''' string both when none matches and when the listing fails, so the two cases cannot be told
    ''' apart.
    ''' </summary>
    Public Function SetVisibleOnFlickr(ByVal psTitle As String) As String

        Dim lvFlickr As FlickrNet.Flickr = _
                    New FlickrNet.Flickr(txtAPIKey.Text, _
                                        txtSharedSecret.Text, _
                                        txtAuthToken.Text)          'Flickr instance for checking current api information
        Dim liCurrent As Integer    'Declare iterator
        Dim lvPhotosets As FlickrNet.Photosets      'Holds a list of photosets

        'Try to execute, leave old values if it fails
        Try

            'Set photosets to all photosets
            lvPhotosets = lvFlickr.PhotosetsGetList

            'Iterate entire photoset collection check whether titles match
            For liCurrent = 0 To lvPhotosets.PhotosetCollection.GetLength(0) - 1

                'If a match, return the id
                If lvPhotosets.PhotosetCollection.GetValue(liCurrent).Title = psTitle Then Return lvPhotosets.PhotosetCollection.GetValue(liCurrent).PhotosetId

            Next liCurrent

        Catch ex As Exception

            'The photosets could not be read from Flickr

        End Try

        'The ID does not exist on Flickr (User likely changed account)
        Return ""

    End Function


    ''' <summary>
    ''' Session entries are checked first, but only those that already have an id. An entry still
    ''' waiting to be created falls through to the account listing.
    ''' </summary>
    Public Function SetExistsOnFlickr(ByVal psTitle As String) As String

        Dim liCurrent As Integer    'Declare iterator

        'See if title exists in the independent photoset cache
        For liCurrent = 0 To fvNewPhotosets.Nodes.Count - 1

            'If additions exist to this photoset that have been saved for upload, must return its id
            If ((fvNewPhotosets.Nodes(liCurrent).Text = psTitle) And (fvNewPhotosets.Nodes(liCurrent).Tag <> Nothing)) Then Return fvNewPhotosets.Nodes(liCurrent).Tag

        Next liCurrent

        'Otherwise, if a match on Flickr exists return the relevant ID
        Return SetVisibleOnFlickr(psTitle)

    End Function

    ''' <summary>
    ''' Adds a typed name to the session list when it is non-empty and not yet known. Its id stays
    ''' Nothing until an upload creates the set. And does not short-circuit, so the account is
    ''' queried even for an empty name.
    ''' </summary>
    Private Sub cboPhotoset_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPhotoset.Leave

        'If a new set is being created, update it
        If SetExistsOnFlickr(cboPhotoset.Text).Length = 0 And Not SetExistsInNewPhotosets(cboPhotoset.Text) And cboPhotoset.Text.Length > 0 Then
            fvNewPhotosets.Nodes.Add(cboPhotoset.Text, cboPhotoset.Text)
        End If

    End Sub

    ''' <summary>
    ''' Stores the name on every change, including when AfterSelect loads the node's saved set.
    ''' </summary>
    Private Sub cboPhotoset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPhotoset.TextChanged

        'Set photoset data
        treFiles.SelectedNode.Tag.Photoset = cboPhotoset.Text

    End Sub

    'Sub cmdAuthenticate_Click() launches frmAuthenticate
    Private Sub cmdAuthenticate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAuthenticate.Click

        Dim loAuthenticateForm As New frmAuthenticate

        loAuthenticateForm.ShowDialog()

    End Sub

    'Sub cmdAbout_Click() shows the about message
    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click

        MessageBox.Show("Copyright © 2006 - 2008 Jane Q. Sample", "About", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

    End Sub


End Class
