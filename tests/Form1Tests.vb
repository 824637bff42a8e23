' The jobs that run inside Form1, on a real Form1 shown in a folder of its own, as the program
' joins it: Form1_Load reads its settings from the current folder.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class Form1Tests
    ''' <summary>
    ''' Captured when the fixture is built, so StopForm can switch back here before it deletes the
    ''' test's folder and later tests never run inside a removed directory.
    ''' </summary>
    Private ReadOnly startFolder As String = Environment.CurrentDirectory
    Private folder As String
    Private form As Drive_Data_Rate.Form1

    <SetUp>
    Public Sub MakeFolder()
        ' A random name gives each test an empty folder, so settings files written for one test
        ' never reach the next.
        folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
    End Sub

    ' Ends the message loop that the forms started, so that the test domain unloads sooner.
    <OneTimeTearDown>
    Public Sub EndApplication()
        Application.Exit()
    End Sub

    <TearDown>
    Public Sub StopForm()
        ' The field stays Nothing when a test fails before a form exists. It is cleared after
        ' disposal so a later teardown never touches a disposed form.
        If form IsNot Nothing Then
            form.timSpace.Stop()
            form.bgwData.CancelAsync()
            form.bgwSpace.CancelAsync()
            ' The workers must be idle before Dispose, or they could touch controls that are gone.
            ' bgwRefresh is only waited on, not cancelled, and after ten seconds disposal goes
            ' ahead anyway.
            WaitFor(Function() Not (form.bgwData.IsBusy Or form.bgwSpace.IsBusy Or form.bgwRefresh.IsBusy))
            form.Dispose()
            form = Nothing
        End If
        Environment.CurrentDirectory = startFolder
        ' The recursive delete also removes the data file that WritesShowAsWriteRate leaves
        ' behind.
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' A setting left as Nothing means its file is never written, so the form sees it missing.
    ''' DoEvents lets Load and the first queued messages run before the test asserts anything.
    ''' </summary>
    Private Sub OpenForm(Optional ByVal update As String = Nothing, Optional ByVal top As String = Nothing)
        If update IsNot Nothing Then IO.File.WriteAllText(IO.Path.Combine(folder, "update.bin"), update & vbLf)
        If top IsNot Nothing Then IO.File.WriteAllText(IO.Path.Combine(folder, "top.bin"), top & vbLf)
        form = New Drive_Data_Rate.Form1()
        form.Show()
        Application.DoEvents()
    End Sub

    ' Runs the form's messages until the condition holds or ten seconds pass.
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(10)
        ' The condition is checked first, so one already true returns at once. The final call
        ' hands back the state at the deadline instead of a stale result.
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    Private Shared Function RootEntry() As String
        ' Uses the drive that holds the temp folder, so the test's own writes land on the drive
        ' being watched. On Linux the root is "/", giving an entry such as "label (/)".
        Dim root As New IO.DriveInfo(IO.Path.GetPathRoot(IO.Path.GetTempPath()))
        Return root.VolumeLabel & " (" & root.Name & ")"
    End Function

    <Test>
    Public Sub SavedSettingsAreRead()
        OpenForm("750", "1")
        Assert.That(form.txtUpdate.Text, [Is].EqualTo("750"))
        Assert.That(form.txtUpdate1.Text, [Is].EqualTo("750"))
        Assert.That(form.chkTop.Checked And form.chkTop1.Checked And form.TopMost, [Is].True)
    End Sub

    <Test>
    Public Sub MissingSettingsFileGivesDefaults()
        ' Only update.bin exists here. The expected 500 shows that without top.bin the saved 750
        ' is ignored too, and both settings fall back to their defaults.
        OpenForm(update:="750")
        Assert.That(form.txtUpdate.Text, [Is].EqualTo("500"))
        Assert.That(form.txtUpdate1.Text, [Is].EqualTo("500"))
        Assert.That(form.chkTop.Checked Or form.chkTop1.Checked Or form.TopMost, [Is].False)
    End Sub

    <Test>
    Public Sub TopOtherThanOneIsNotOnTop()
        ' Only the exact text "1" turns on always-on-top, while the interval is still read.
        OpenForm("750", "yes")
        Assert.That(form.txtUpdate.Text, [Is].EqualTo("750"))
        Assert.That(form.chkTop.Checked Or form.chkTop1.Checked Or form.TopMost, [Is].False)
    End Sub

    <Test>
    Public Sub DriveListHoldsTheRootDrive()
        OpenForm()
        Assert.That(form.cboDrives.Items, Has.Member(RootEntry()))
    End Sub

    <Test>
    Public Sub PickedDriveShowsItsSpace()
        OpenForm()
        Dim root As New IO.DriveInfo(IO.Path.GetPathRoot(IO.Path.GetTempPath()))
        form.cboDrives.SelectedItem = RootEntry()
        ' The group box title is the list entry followed by a colon.
        Assert.That(form.gbSelected.Text, [Is].EqualTo(RootEntry() & ":"))
        Assert.That(WaitFor(Function() form.txtUsed.Text <> ""), [Is].True)
        ' FormatNumber gives two decimals with grouping. A total of 107,374,182,400 bytes is
        ' 102,400 MB, shown as "102,400.00 MB ~ 100.00 GB". Free and used can change between
        ' reading and checking, so they are only matched by shape.
        Dim totalMB As Double = root.TotalSize / 1024 / 1024
        Assert.That(form.txtTotal.Text, [Is].EqualTo(FormatNumber(totalMB) & " MB ~ " & FormatNumber(totalMB / 1024) & " GB"))
        Assert.That(form.txtFree.Text, Does.Match("^[\d,]+\.\d\d MB ~ [\d,]+\.\d\d GB$"))
        Assert.That(form.txtUsed.Text, Does.Match("^[\d,]+\.\d\d MB ~ [\d,]+\.\d\d GB$"))
        ' CInt rounds the total in MB to the nearest whole number, so the bar's maximum matches
        ' the drive's size in MB.
        Assert.That(form.pgbSpace.Maximum, [Is].EqualTo(CInt(totalMB)))
        Assert.That(form.pgbSpace.Value, [Is].GreaterThan(0))
        ' The timer fills the boxes again.
        form.txtTotal.Text = ""
        Assert.That(WaitFor(Function() form.txtTotal.Text <> ""), [Is].True)
    End Sub

    <Test>
    Public Sub WritesShowAsWriteRate()
        OpenForm()
        form.cboDrives.SelectedItem = RootEntry()
        ' A 4 MiB block per poll.
        Dim block(4 * 1024 * 1024 - 1) As Byte
        Using file As New IO.FileStream(IO.Path.Combine(folder, "data"), IO.FileMode.Create)
            ' Each poll writes another block, and Flush(True) pushes it to the device so its
            ' written-sector count rises. The wait ends only once a nonzero write rate is shown.
            Assert.That(WaitFor(Function()
                                    file.Write(block, 0, block.Length)
                                    file.Flush(True)
                                    Return form.txtWrite.Text <> "" AndAlso Not form.txtWrite.Text.StartsWith("0.00 KB")
                                End Function), [Is].True)
        End Using
        Assert.That(form.txtWrite.Text, Does.Match("^[\d,]+\.\d\d KB ~ [\d,]+\.\d\d MB$"))
    End Sub

    <Test>
    Public Sub RatesGoOnWhenTheIntervalIsNotANumber()
        OpenForm()
        ' An interval that is not a number must not stop sampling. Clearing the box and waiting
        ' again shows the value is refreshed more than once.
        form.txtUpdate.Text = "500x"
        form.cboDrives.SelectedItem = RootEntry()
        Assert.That(WaitFor(Function() form.txtBytes.Text <> ""), [Is].True)
        form.txtBytes.Text = ""
        Assert.That(WaitFor(Function() form.txtBytes.Text <> ""), [Is].True)
    End Sub

    <Test>
    Public Sub RefreshRebuildsTheDriveList()
        OpenForm()
        Dim shown As New List(Of String)
        ' Records every value the status box passes through, in order.
        AddHandler form.txtBytes.TextChanged, Sub()
                                                  SyncLock shown
                                                      shown.Add(form.txtBytes.Text)
                                                  End SyncLock
                                              End Sub
        ' A made-up entry shows the refresh rebuilds the list instead of adding to it.
        form.cboDrives.Items.Add("gone (Z:\)")
        form.btnRefresh.PerformClick()
        Assert.That(WaitFor(Function() Not form.bgwRefresh.IsBusy), [Is].True)
        ' The box must show exactly these three texts in this order: the progress message, the
        ' finish message, then empty.
        Assert.That(shown, [Is].EqualTo({"Refreshing...", "Done!", ""}))
        Assert.That(form.cboDrives.Items, Has.Member(RootEntry()) And Has.No.Member("gone (Z:\)"))
    End Sub

    <Test>
    Public Sub AlwaysOnTopTicksBothItems()
        OpenForm()
        ' Clicking either item must set both items and TopMost together, and a second click on the
        ' other item clears all three.
        form.chkTop.PerformClick()
        Assert.That(form.chkTop1.Checked And form.TopMost, [Is].True)
        form.chkTop1.PerformClick()
        Assert.That(form.chkTop.Checked Or form.TopMost, [Is].False)
    End Sub

    <Test>
    Public Sub IntervalBoxesHoldTheSameValue()
        OpenForm()
        ' Typing into either interval box must copy the value to the other, in both directions.
        form.txtUpdate1.Text = "250"
        Assert.That(form.txtUpdate.Text, [Is].EqualTo("250"))
        form.txtUpdate.Text = "1000"
        Assert.That(form.txtUpdate1.Text, [Is].EqualTo("1000"))
    End Sub

    <Test>
    Public Sub EmptiedIntervalBoxBecomesOne()
        OpenForm()
        ' An emptied box is replaced by "1" in both boxes.
        form.txtUpdate.Text = ""
        Assert.That(form.txtUpdate.Text, [Is].EqualTo("1"))
        Assert.That(form.txtUpdate1.Text, [Is].EqualTo("1"))
    End Sub

    <Test>
    Public Sub MinimizeHidesAndShowBringsBack()
        OpenForm()
        ' Asked again until the window manager, which may not have taken the new window yet,
        ' minimizes it.
        Assert.That(WaitFor(Function()
                                form.WindowState = FormWindowState.Minimized
                                Return Not form.Visible
                            End Function), [Is].True)
        ' A minimized form is hidden and also dropped from the taskbar.
        Assert.That(form.ShowInTaskbar, [Is].False)
        form.btnShow.PerformClick()
        Assert.That(WaitFor(Function() form.Visible), [Is].True)
        ' Show must bring the window back to Normal, not leave it minimized.
        Assert.That(form.WindowState, [Is].EqualTo(FormWindowState.Normal))
    End Sub

    <Test>
    Public Sub AboutOpensAndCloses()
        OpenForm()
        Dim title As String = Nothing
        ' The About dialog blocks inside PerformClick, so this timer, which keeps ticking in the
        ' dialog's message loop, closes it. It stops before clicking OK so it cannot fire again.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If TypeOf open Is Drive_Data_Rate.About AndAlso open.Visible Then
                                           timer.Stop()
                                           title = open.Text
                                           CType(open, Drive_Data_Rate.About).btnOK.PerformClick()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        form.btnAbout.PerformClick()
        ' Reached only after the dialog has closed.
        timer.Dispose()
        Assert.That(title, [Is].EqualTo("About Drive Data Rate"))
    End Sub
End Class
