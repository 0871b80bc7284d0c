<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test drives Form1 as the program creates it, on folders of its own; the saved folders of the
' user running the tests are put back afterwards.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Every path a test writes lives under this fresh random folder, so Dispose can remove all of
    ''' it, including the explorer.exe stub and record file from Opened, with one recursive delete.
    ''' </summary>
    ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ReadOnly src As String = Path.Combine(root, "src")
    ReadOnly dest As String = Path.Combine(root, "dest")
    ''' <summary>
    ''' Field initializers run before the constructor body, so these keep the user's folders before
    ''' New clears them, and Dispose can restore them.
    ''' </summary>
    ReadOnly savedSrc As String = GetSetting("CopyWiz", "Settings", "SourceLocation", "")
    ReadOnly savedDest As String = GetSetting("CopyWiz", "Settings", "DestinationLocation", "")
    ''' <summary>
    ''' Built before New writes the test folders or clears the settings, so the tests set folders
    ''' with Save before calling Show.
    ''' </summary>
    Dim form As New Form1

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(src, "sub"))
        Directory.CreateDirectory(dest)
        ' Two .jpg files, one .txt file and the "sub" folder let each test check that only jpg
        ' files are listed, copied or deleted, hence the expected "2 files".
        For Each name In {"a.jpg", "b.jpg", "notes.txt"}
            File.WriteAllText(Path.Combine(src, name), name)
        Next
        ' Blank settings make each test start like a first run, which FirstStartListsNothing
        ' relies on.
        Save("", "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' Restored only after the form is disposed, then the folder tree is deleted last.
        Save(savedSrc, savedDest)
        Directory.Delete(root, True)
    End Sub

    Sub Save(ByVal source As String, ByVal destination As String)
        SaveSetting("CopyWiz", "Settings", "SourceLocation", source)
        SaveSetting("CopyWiz", "Settings", "DestinationLocation", destination)
    End Sub

    Function Items(ByVal list As ListBox) As String()
        ' Cast(Of String) assumes every item in the list is a String and throws
        ' InvalidCastException otherwise.
        Return list.Items.Cast(Of String)().ToArray()
    End Function

    ' Answers the next dialog that opens over the form, as its user would, and keeps its title.
    Function Answer(ByVal result As DialogResult) As List(Of String)
        Dim titles As New List(Of String)
        ' A Windows Forms timer ticks only while messages are pumped, for example inside the modal
        ' loop of the dialog a click opens, so Answer must be called before that click; the list
        ' it returns fills in later.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms
                                       ' The first open form that is not the test's form is taken
                                       ' to be the dialog.
                                       If dialog IsNot form Then
                                           ' Stopping after one dialog means each call records one
                                           ' title at most.
                                           timer.Stop()
                                           titles.Add(dialog.Text)
                                           ' Setting DialogResult on a modal form closes it, and
                                           ' ShowDialog returns this value to the form's code.
                                           dialog.DialogResult = result
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return titles
    End Function

    ' Lets the form's messages run until done() holds, for work another thread hands to it.
    Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        ' A condition that never holds fails the assert after ten seconds instead of hanging the
        ' run.
        Dim giveUp As Date = Date.Now.AddSeconds(10)
        Do Until done() OrElse Date.Now > giveUp
            ' Pumping here runs the timer ticks and any work the copy thread posts to the form.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        ' Checked once more, so a condition met just at the deadline still passes.
        Return done()
    End Function

    Sub ClickLink(ByVal link As LinkLabel)
        ' OnLinkClicked is protected, so reflection calls it with the first link, raising
        ' LinkClicked at once as a real click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ' Clicks a "View Files" link with a recording explorer.exe first on PATH, and returns the folder
    ' that reached it.
    Function Opened(ByVal link As LinkLabel) As String
        Dim bin As String = Path.Combine(root, "bin")
        Dim record As String = Path.Combine(root, "opened")
        If Not Directory.Exists(bin) Then
            Directory.CreateDirectory(bin)
            ' The shell script writes its first argument plus a newline into the record file; it
            ' needs a Unix-like system that runs scripts started as processes.
            File.WriteAllText(Path.Combine(bin, "explorer.exe"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & record & vbLf)
            Process.Start("chmod", "+x " & Path.Combine(bin, "explorer.exe")).WaitForExit()
            Environment.SetEnvironmentVariable("PATH", bin & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        End If
        ' Removes the previous click's record so the wait sees only this one.
        File.Delete(record)
        ClickLink(link)
        ' echo writes the newline last, so waiting for it avoids reading a half-written file.
        Assert.True(WaitFor(Function() File.Exists(record) AndAlso File.ReadAllText(record).EndsWith(vbLf)))
        Return File.ReadAllText(record).TrimEnd(vbLf)
    End Function

    <Fact>
    Public Sub StartShowsSavedFoldersAndListsOnlyJpgFiles()
        Save(src, dest)
        form.Show()
        Assert.Equal("Quick Image Transfer", form.Text)
        Assert.Equal(src, form.lblsrc.Text)
        Assert.Equal(dest, form.lbldest.Text)
        ' Sorted because the test does not assume any listing order; notes.txt must not appear.
        Assert.Equal({"a.jpg", "b.jpg"}, Items(form.lstSrc).OrderBy(Function(n) n))
        Assert.Equal("2 files", form.lblSrcCount.Text)
    End Sub

    <Fact>
    Public Sub FirstStartListsNothing()
        form.Show()
        Assert.Equal("", form.lblsrc.Text)
        Assert.Equal("", form.lbldest.Text)
        Assert.Empty(form.lstSrc.Items)
        Assert.Equal("", form.lblSrcCount.Text)
    End Sub

    <Fact>
    Public Sub ChooseSourceShowsAndListsTheChosenFolder()
        form.Show()
        ' The dialog is only answered OK and no path is chosen in it, so the label is set first
        ' and the chosen folder is expected to equal it.
        form.lblsrc.Text = src
        Dim titles = Answer(DialogResult.OK)
        form.btnSelSrc.PerformClick()
        Assert.Single(titles)
        Assert.Equal(src, form.lblsrc.Text)
        Assert.Equal(2, form.lstSrc.Items.Count)
    End Sub

    <Fact>
    Public Sub ChooseDestinationListsTheNamedFolderInIt()
        Directory.CreateDirectory(Path.Combine(dest, "Trip"))
        File.WriteAllText(Path.Combine(dest, "Trip", "x.jpg"), "x")
        ' A blank destination leaves the destination list empty at start, so only the button can
        ' fill it.
        Save(src, "")
        form.Show()
        form.txtNewDir.Text = "Trip"
        form.lbldest.Text = dest
        Dim titles = Answer(DialogResult.OK)
        form.btnSelDest.PerformClick()
        Assert.Single(titles)
        Assert.Equal(dest, form.lbldest.Text)
        ' Lists the contents of dest\Trip, named in the text box, rather than dest itself.
        Assert.Equal({"x.jpg"}, Items(form.lstDest))
    End Sub

    <Fact>
    Public Sub UseDateNamesTheFolderByTheStartingDay()
        ' Current-culture short month name, two-digit day and four-digit year joined by
        ' underscores.
        Dim today As String = Date.Now.ToString("MMM_dd_yyyy")
        Directory.CreateDirectory(Path.Combine(dest, today))
        File.WriteAllText(Path.Combine(dest, today, "x.jpg"), "x")
        Save(src, dest)
        form.Show()
        form.btnUseDate.PerformClick()
        Assert.Equal(today, form.txtNewDir.Text)
        Assert.Equal({"x.jpg"}, Items(form.lstDest))
    End Sub

    <Fact>
    Public Sub StartCopyCopiesOnlyJpgFilesIntoTheNamedFolder()
        Save(src, dest)
        form.Show()
        form.txtNewDir.Text = "Trip"
        form.btnStartCopy.PerformClick()
        ' The copy runs off the form's thread and reports through lblStatus, so the test waits for
        ' the exact final text.
        Assert.True(WaitFor(Function() form.lblStatus.Text = "Copied 2 file(s)"))
        Assert.Equal({"a.jpg", "b.jpg"}, Directory.GetFiles(Path.Combine(dest, "Trip")).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        Assert.Equal(2, form.ProgressBar1.Maximum)
        Assert.Equal(2, form.ProgressBar1.Value)
        Assert.Equal(2, form.lstDest.Items.Count)
        Assert.Equal("2 files", form.lblDestCount.Text)

        ' The window is closed while the first file is copied: the rest are still copied.
        Dim later As String = Path.Combine(dest, "Later")
        form.txtNewDir.Text = "Later"
        AddHandler form.lblStatus.TextChanged, Sub() If form.lblStatus.Text.StartsWith("copying") Then form.Close()
        form.btnStartCopy.PerformClick()
        ' The closed form can no longer report, so the files themselves are awaited.
        Assert.True(WaitFor(Function() Directory.Exists(later) AndAlso Directory.GetFiles(later).Length = 2))
    End Sub

    <Fact>
    Public Sub StartCopyStopsAtEachCheckWithNothingCopied()
        Save(src, dest)
        form.Show()
        form.btnStartCopy.PerformClick()
        Assert.True(WaitFor(Function() form.lblStatus.Text = "Please choose a new directory to copy to"))
        ' An empty name is flagged in yellow, and typing a name turns it white again.
        Assert.Equal(Drawing.Color.Yellow, form.txtNewDir.BackColor)
        form.txtNewDir.Text = "Trip"
        Assert.Equal(Drawing.Color.White, form.txtNewDir.BackColor)

        Dim titles = Answer(DialogResult.OK)
        form.lblsrc.Text = Path.Combine(root, "missing")
        form.btnStartCopy.PerformClick()
        ' WaitFor covers a dialog answered during the click as well as one shown later.
        Assert.True(WaitFor(Function() titles.Count = 1))
        titles = Answer(DialogResult.OK)
        form.lblsrc.Text = src
        form.lbldest.Text = Path.Combine(root, "missing")
        form.btnStartCopy.PerformClick()
        Assert.True(WaitFor(Function() titles.Count = 1))
        Assert.False(Directory.Exists(Path.Combine(dest, "Trip")))
        ' A failed check creates neither the named folder nor the missing destination.
        Assert.False(Directory.Exists(Path.Combine(root, "missing")))

        Directory.CreateDirectory(Path.Combine(dest, "Trip"))
        titles = Answer(DialogResult.OK)
        form.lbldest.Text = dest
        form.btnStartCopy.PerformClick()
        Assert.True(WaitFor(Function() titles.Count = 1))
        ' Matched character for character with the title the form shows.
        Assert.Equal("Direcory Exists", titles(0))
        Assert.Empty(Directory.GetFiles(Path.Combine(dest, "Trip")))
    End Sub

    <Fact>
    Public Sub UpdateFileListsShowsTheFoldersAsTheyAreNow()
        Save(src, dest)
        form.Show()
        File.WriteAllText(Path.Combine(src, "c.jpg"), "c")
        ' This button is expected to re-read the source folder, so c.jpg brings the count to 3.
        form.brnDestRefresh.PerformClick()
        Assert.Equal(3, form.lstSrc.Items.Count)
        Assert.Equal("3 files", form.lblSrcCount.Text)
    End Sub

    <Fact>
    Public Sub DeleteSourceFilesDeletesOnlyJpgFilesAndOnlyOnYes()
        Save(src, dest)
        form.Show()
        Answer(DialogResult.No)
        form.btnDeleteSrc.PerformClick()
        ' Answering No leaves all three files, notes.txt included.
        Assert.Equal(3, Directory.GetFiles(src).Length)

        Dim titles = Answer(DialogResult.Yes)
        form.btnDeleteSrc.PerformClick()
        Assert.Equal({"Delete Confirmation"}, titles)
        ' GetFiles lists no folders, so "sub" is checked separately below.
        Assert.Equal({Path.Combine(src, "notes.txt")}, Directory.GetFiles(src))
        Assert.True(Directory.Exists(Path.Combine(src, "sub")))
        Assert.Empty(form.lstSrc.Items)
    End Sub

    <Fact>
    Public Sub ViewSourceOpensTheSourceFolderWhenItExists()
        Save(src, dest)
        form.Show()
        Assert.Equal(src, Opened(form.lnkViewSrc))
        form.lblsrc.Text = Path.Combine(root, "missing")
        ' With the folder missing, no explorer is started and the status is set during the click.
        ClickLink(form.lnkViewSrc)
        Assert.Equal("Directory does not exist", form.lblStatus.Text)
    End Sub

    <Fact>
    Public Sub ViewDestinationOpensTheNamedFolderElseTheDestination()
        Save(src, dest)
        form.Show()
        form.txtNewDir.Text = "Trip"
        ' Trip does not exist yet, so the destination itself is opened.
        Assert.Equal(dest, Opened(form.lnkViewDest))
        Directory.CreateDirectory(Path.Combine(dest, "Trip"))
        Assert.Equal(Path.Combine(dest, "Trip"), Opened(form.lnkViewDest))
    End Sub

    <Fact>
    Public Sub AboutShowsTheAboutBox()
        form.Show()
        Dim titles = Answer(DialogResult.OK)
        ClickLink(form.lblAbout)
        Assert.Equal({"About Quick Transfer Wizard"}, titles)
    End Sub

    <Fact>
    Public Sub ClosingRemembersTheFoldersForTheNextStart()
        form.Show()
        form.lblsrc.Text = src
        form.lbldest.Text = dest
        form.Close()
        ' This replacement is the form Dispose later disposes; it must read the folders the closed
        ' form saved.
        form = New Form1
        form.Show()
        Assert.Equal(src, form.lblsrc.Text)
        Assert.Equal(dest, form.lbldest.Text)
    End Sub
End Class
