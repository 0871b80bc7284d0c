Imports System.Threading
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Computed once when the form is created, so a session that runs past midnight still offers
    ''' the starting day's name.
    ''' </summary>
    Dim newdate As String = DateTime.Now.ToString("MMM_dd_yyyy")
    ''' <summary>
    ''' Only this pattern is listed, copied, counted and deleted.
    ''' </summary>
    Dim filetypes As String = "*.jpg"

    'load default values for text boxes and set focus
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtNewDir.Select() 'starting focus
        ' Defaults must be loaded before RefreshLists, which reads both path labels.
        GetDefault()
        RefreshLists()
    End Sub

    'SrC
    Public Sub BrowseforFolderSrc()
        Dim FolderBrowser As New System.Windows.Forms.FolderBrowserDialog
        FolderBrowser.SelectedPath = lblsrc.Text 'path to start browsing
        FolderBrowser.Description = "Where are the files located?" 'text in the flyout
        FolderBrowser.ShowDialog() 'show browse dialog
        ' The dialog result is not checked, so the label is set from SelectedPath whether the user
        ' confirms or cancels.
        lblsrc.Text = FolderBrowser.SelectedPath 'echo selected path to the srcbox
        RefreshLists()     'refresh lists
    End Sub

    'DEST
    Public Sub BrowseforFolderDest()
        Dim FolderBrowserDest As New System.Windows.Forms.FolderBrowserDialog
        FolderBrowserDest.Description = "Where will the files be copied to?" 'text in the flyout
        FolderBrowserDest.SelectedPath = lbldest.Text 'paht to start in
        FolderBrowserDest.ShowDialog()
        lbldest.Text = FolderBrowserDest.SelectedPath
        RefreshLists()    'refresh lists
    End Sub

    'save settings
    Public Sub SaveDefault()
        SaveSetting("CopyWiz", "Settings", "SourceLocation", lblsrc.Text)
        SaveSetting("CopyWiz", "Settings", "DestinationLocation", lbldest.Text)
    End Sub

    'get default registry entries
    Public Sub GetDefault()
        ' On first run both paths are blank, so nothing is listed.
        lblsrc.Text = GetSetting("CopyWiz", "Settings", "SourceLocation", "")
        lbldest.Text = GetSetting("CopyWiz", "Settings", "DestinationLocation", "")
    End Sub

    Private Sub btnSelSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelSrc.Click
        BrowseforFolderSrc()
    End Sub

    Private Sub btnSelDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelDest.Click
        BrowseforFolderDest()
    End Sub

    Public Sub startThread()
        ' Each click starts another thread, and nothing waits for it to finish.
        Dim tmpth As New System.Threading.Thread(AddressOf StartCopy)
        tmpth.Start()
    End Sub

    'start copying procedure
    Public Sub StartCopy()
        ' This runs on the thread startThread starts. The checks, the new folder and every change to
        ' a control are handed to the form's own thread with Invoke; only the copying stays here, and
        ' it goes on if the window is closed meanwhile.
        Dim NewTar As String = Nothing
        Dim files() As String = Nothing
        Try
            Invoke(New MethodInvoker(Sub()
                If txtNewDir.Text = "" Then
                    lblStatus.Text = "Please choose a new directory to copy to"
                    txtNewDir.BackColor = Color.Yellow
                    Exit Sub
                ElseIf txtNewDir.Text <> "" Then
                    lblStatus.Text = "Copying"
                End If
                Dim srcFolder As String = lblsrc.Text
                If Not Directory.Exists(srcFolder) Then
                    MessageBox.Show("That source direcory does not exist.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information) 'give a message if it does not
                    Exit Sub
                End If
                ' this checks to see if the destination direcory given exists
                Dim tarFolder As String = lbldest.Text
                If Not Directory.Exists(tarFolder) Then
                    MessageBox.Show("That destination direcory does not exist.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' Example: destination "D:\Pics" and name "Trip" give "D:\Pics\Trip".
                NewTar = lbldest.Text & "\" & txtNewDir.Text 'what is the new direcory tp copy to
                'This checks to see if the direcory already exists. Pointless to continue if so
                If Directory.Exists(NewTar) Then
                    MessageBox.Show("That direcory exists already.", "Direcory Exists", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else 'make new copy direcory
                    ' CreateDirectory also creates intermediate folders, so a name containing "\"
                    ' makes nested folders.
                    Directory.CreateDirectory(NewTar)
                End If
                ' this strips all the picture files out of the direcory (only jpg right now)
                files = Directory.GetFiles(srcFolder, filetypes)

                'Progress bar
                ProgressBar1.Value = 0
                ' ProgCount lists the source again with the same pattern, so this matches files.Length
                ' while the folder is unchanged between the two listings.
                ProgressBar1.Maximum = ProgCount() 'sets the progress bar max to the # of files
            End Sub))
            ' A check that fails ends the lines above before the files are listed.
            If files Is Nothing Then Exit Sub
            Dim singleFile As String
            ' Held as a String; VB converts it to a number on each addition.
            Dim filecount As String = 0 'count num

            'loops through each item in the direecory, copying each item
            For Each singleFile In files
                Dim fname As String = System.IO.Path.GetFileName(singleFile)
                If IsHandleCreated Then Invoke(New MethodInvoker(Sub()
                    ' The bar advances before each copy, so it shows the file being copied.
                    ProgressBar1.Value += 1
                    lblStatus.Text = "copying " & fname 'show the user the current file
                End Sub))
                Dim newFileName As String = NewTar & "\" & fname
                File.Copy(singleFile, newFileName)
                filecount = filecount + 1 'add one to filecount var
            Next
            If IsHandleCreated Then Invoke(New MethodInvoker(Sub()
                lblStatus.Text = "Copied " & filecount & " file(s)"
                ' Show files on the top screen
                ShowFiles(NewTar, lstDest, lblDestCount)
            End Sub))
        Catch ex As Exception
            ' Any failure ends here with its message; the new folder and the files copied so
            ' far are left in place, so running again with the same name stops at the exists
            ' check.
            If IsHandleCreated Then Invoke(New MethodInvoker(Sub()
                lblStatus.Text = ex.GetBaseException().Message
                MessageBox.Show(ex.GetBaseException().Message, "Error", MessageBoxButtons.OK)
            End Sub))
        End Try
    End Sub


    'get count for the progress bar
    Public Function ProgCount()
        Dim singleFile As String
        Dim files() As String = Directory.GetFiles(lblsrc.Text, filetypes)
        Dim filecount As String = 0 'count num
        'loops through each item in the direecory
        For Each singleFile In files
            filecount = filecount + 1 'counts the files to be copied
        Next
        Return filecount

    End Function

    'shows the amount of files in a direcory
    Public Sub ShowFiles(ByVal chooseFolder As String, ByVal listbox As System.Windows.Forms.ListBox, ByVal LabelBox As System.Windows.Forms.Label)
        Dim curFile, fname As String
        Try
            ' Both lists are guarded by the source label being longer than two characters, so a
            ' blank source also leaves the destination list empty.
            If lblsrc.Text.Length > 2 AndAlso Directory.Exists(chooseFolder) Then
                Dim files() As String = Directory.GetFiles(chooseFolder, filetypes)
                Dim filecount As String = 0 'count num
                For Each curFile In files 'loops through each item in the direecory
                    filecount = filecount + 1 'counts the files
                    fname = System.IO.Path.GetFileName(curFile) ' this takes most of the file name. used down below
                    ' Items are appended, so callers clear the list first.
                    listbox.Items.Add(fname)
                    ' With no matching files the label keeps whatever the caller set.
                    LabelBox.Text = filecount & " files"
                Next
            End If
        Catch
            ' On error the label is blanked, but items already added stay in the list.
            LabelBox.Text = ""
        End Try
    End Sub

    'copies when the copy button is clicked
    Private Sub btnStartCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartCopy.Click
        startThread()
    End Sub

    'changes direcory when the date is used
    Private Sub btnUseDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseDate.Click
        txtNewDir.Text = newdate
        RefreshLists()
    End Sub

    'save preferences when window closed
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SaveDefault()
    End Sub

    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Settings are saved on both Closing and Closed; the second save writes the same values.
        SaveDefault()
    End Sub

    'resets background color if user started typing again
    Private Sub txtNewDir_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewDir.TextChanged
        ' Clears the yellow highlight StartCopy sets for an empty name.
        txtNewDir.BackColor = Color.White
    End Sub

    'updates / refreshes the source and destination box lists
    Public Sub RefreshLists()
        ProgressBar1.Value = 0
        lblStatus.Text = ""
        lstSrc.Items.Clear() 'Empty the box
        lblSrcCount.Text = "" 'empty total count
        ShowFiles(lblsrc.Text, lstSrc, lblSrcCount) 'Show files
        lstDest.Items.Clear() 'Empty the box
        ' The destination list shows the named subfolder, not the destination root, and stays
        ' empty until that subfolder exists.
        Dim TheDir As String = lbldest.Text & "\" & txtNewDir.Text
        lblDestCount.Text = "" 'empty total count
        ShowFiles(TheDir, lstDest, lblDestCount) 'Show files
    End Sub

    'refresh lists when button clicked
    Private Sub brnDestRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brnDestRefresh.Click
        RefreshLists()
    End Sub

    'view dest folder
    Private Sub lnkViewDest_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkViewDest.LinkClicked
        Dim DestDir As String = lbldest.Text & Path.DirectorySeparatorChar & txtNewDir.Text ' check to see if the one and only folder exists
        If Directory.Exists(DestDir) Then
            ' Falls back to the destination root when the named subfolder does not exist yet.
            Process.Start("explorer.exe", """" & DestDir & """") 'the start exe command opens it in explorer
        Else
            Process.Start("explorer.exe", """" & lbldest.Text & """")
        End If
    End Sub

    'view source folder
    Private Sub lnkViewSrc_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkViewSrc.LinkClicked
        If Directory.Exists(lblsrc.Text) Then
            Process.Start("explorer.exe", """" & lblsrc.Text & """") 'the start exe command opens it in explorer
        Else
            lblStatus.Text = "Directory does not exist"
        End If
    End Sub

    'deltetes all files in a directory
    Public Sub DeleteFiles(ByVal ChooseFolder As String)
        ' Choosing No deletes nothing.
        Dim result As DialogResult = MessageBox.Show("Are you sure?", "Delete Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If (result = DialogResult.Yes) Then
            Dim curFile As String
            Try
                If lblsrc.Text.Length > 2 Then
                    ' Only top-level files matching the pattern are deleted; subfolders and other
                    ' file types are untouched.
                    Dim files() As String = Directory.GetFiles(ChooseFolder, filetypes)
                    Dim filecount As String = 0 'count num
                    'loops through each item in the direcery
                    For Each curFile In files
                        filecount = filecount + 1 'counts the files to be deleted
                        ' A failed delete stops the loop; files already deleted stay deleted.
                        File.Delete(curFile) 'delete that file
                        lblStatus.Text = "Deleted " & filecount & " files" 'reports the amount
                    Next
                    RefreshLists()
                End If
            Catch
                lblStatus.Text = "Invalid Source"
            End Try
        End If
    End Sub

    'Delete Source files
    Private Sub btnDeleteSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSrc.Click
        DeleteFiles(lblsrc.Text)
    End Sub

    'About this propram
    Private Sub lblAbout_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblAbout.LinkClicked
        MessageBox.Show("Quick Transfer Wizard" & vbNewLine & "Sample Works - support@sampleworks.example" & vbNewLine & "Version 1.0", "About Quick Transfer Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


End Class
