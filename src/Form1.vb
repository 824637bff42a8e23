''' <summary>
''' Shows the total, free and used space and the byte, read and write rates of one local drive
''' picked from a list, and can hide the window to nicData. Picking a drive starts two workers.
''' bgwData loops: it reads pcBytes, pcRead and pcWrite for that drive, then sleeps for the chosen
''' interval. bgwSpace does one scan, and timSpace reruns it whenever it is idle. Every worker finds
''' the drive by rebuilding the "label (X:\)" text and comparing it with cboDrives.Text, and writes
''' straight into controls, which Form1_Load allows by turning off cross-thread checks. The interval
''' and the stay-on-top choice are loaded from update.bin and top.bin in the working directory and
''' saved there by each of the three close paths, which cancel the workers, wait two seconds, write
''' the files and end the process.
''' </summary>
Public Class Form1
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            bgwData.CancelAsync()
            bgwSpace.CancelAsync()
            ' The pause gives both loops time to see CancellationPending before the files are
            ' written and End stops the process. bgwData checks it only once per pass, so a pass
            ' sleeping longer than two seconds is still running at that point.
            Threading.Thread.Sleep(2000)
            ' CurDir() is the process's working directory, not necessarily the program folder.
            ' Form1_Load reads the files from the same place, so the two must agree.
            Dim fileWriter As IO.StreamWriter = IO.File.CreateText(CurDir() & "\update.bin")
            Dim fileWriter1 As IO.StreamWriter = IO.File.CreateText(CurDir() & "\top.bin")
            fileWriter.WriteLine(txtUpdate.Text)
            ' One checked box is enough for "1". Otherwise both are unchecked, the ElseIf is then
            ' always true, and "0" is written, so top.bin always gets exactly one line.
            If chkTop.Checked = True Or chkTop1.Checked = True Then
                fileWriter1.WriteLine("1")
            ElseIf chkTop.Checked = False Or chkTop1.Checked = False Then
                fileWriter1.WriteLine("0")
            End If
            fileWriter.Close()
            fileWriter1.Close()
        Catch ex As Exception
            MessageBox.Show("An Error occured." & vbCrLf & "The Error returned is: " & ex.Message & vbCrLf & vbCrLf & "If you are running Vista or Windows 7, try running Drive Data Rate as Administrator.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Hides nicData before End stops the process and no further form events run.
        nicData.Visible = False
        End
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All three DoWork handlers set Text, Value and Items on controls from their own threads
        ' and never marshal back to the UI thread; they depend on this switch.
        Control.CheckForIllegalCrossThreadCalls = False
        Try
            ' Both files must exist, or the defaults below are used. Only the first line of
            ' update.bin is read. Setting txtUpdate copies the value into txtUpdate1 through
            ' txtUpdate_TextChanged.
            If IO.File.Exists(CurDir() & "\update.bin") And IO.File.Exists(CurDir() & "\top.bin") = True Then
                Dim fileReader As IO.StreamReader
                Dim fileReader2 As IO.StreamReader
                fileReader = New IO.StreamReader(CurDir() & "\update.bin")
                fileReader2 = New IO.StreamReader(CurDir() & "\top.bin")
                txtUpdate.Text = fileReader.ReadLine()
                Dim top As String = fileReader2.ReadLine()
                ' "1" checks both boxes. "0", any other text, or an empty file (ReadLine gives
                ' Nothing) leaves both unchecked. Changing a box runs its CheckStateChanged
                ' handler, which sets TopMost.
                If top = "0" Then
                    chkTop.Checked = False
                    chkTop1.Checked = False
                ElseIf top = "1" Then
                    chkTop.Checked = True
                    chkTop1.Checked = True
                Else
                    chkTop.Checked = False
                    chkTop1.Checked = False
                End If
                fileReader2.Close()
                fileReader.Close()
            Else
                txtUpdate.Text = "500"
                txtUpdate1.Text = "500"
                chkTop.Checked = False
                chkTop1.Checked = False
            End If

        Catch ex As Exception
            ' The error is only reported. The drive list below is still filled.
            MessageBox.Show("An Error occured." & vbCrLf & "The Error returned is: " & ex.Message & vbCrLf & vbCrLf & "If you are running Vista or Windows 7, try running Drive Data Rate as Administrator.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Items look like "System (C:\)". Drives that are not ready, A:\, B:\ and network drives
        ' are skipped. The workers and bgwRefresh_DoWork rebuild this exact text to find the
        ' chosen drive, so the format must match everywhere it is built.
        For Each drv As IO.DriveInfo In System.IO.DriveInfo.GetDrives()
            If drv.IsReady = True And drv.Name <> "A:\" And drv.Name <> "B:\" And drv.DriveType <> IO.DriveType.Network Then
                cboDrives.Items.Add(drv.VolumeLabel & " (" & drv.Name & ")")
            End If
        Next
    End Sub
    Private Sub cboDrives_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDrives.SelectedIndexChanged
        gbSelected.Text = cboDrives.Text & ":"
        gbSelected.ForeColor = Color.RoyalBlue
        ' Each worker is started only when idle, so picking another drive never starts a second
        ' run. The running bgwData loop reads the new cboDrives.Text on its next pass.
        timSpace.Enabled = True
        If bgwData.IsBusy = False Then
            bgwData.RunWorkerAsync()
        End If
        If bgwSpace.IsBusy = False Then
            bgwSpace.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' A tick that arrives while a scan is still busy is skipped rather than queued.
    ''' </summary>
    Private Sub timSpace_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timSpace.Tick
        If bgwSpace.IsBusy = False Then
            bgwSpace.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' A single pass over the drives, checking for cancellation before each drive. Any exception
    ''' ends the pass silently, and the next timSpace tick tries again.
    ''' </summary>
    Private Sub bgwSpace_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwSpace.DoWork
        Try
            For Each drive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
                If drive.Name <> "A:\" And drive.Name <> "B:\" And drive.DriveType <> IO.DriveType.Network Then
                    If bgwSpace.CancellationPending Then
                        Exit Sub
                    Else
                        If drive.IsReady = True Then
                            Dim driveItem As String = drive.VolumeLabel & " (" & drive.Name & ")"
                            Dim selectedItem As String = cboDrives.Text
                            If driveItem = selectedItem Then
                                If bgwSpace.CancellationPending Then
                                    Exit Sub
                                Else
                                    ' Sizes are in MB, held as Strings and turned back into
                                    ' Doubles with CDbl. For example, a TotalSize of
                                    ' 107,374,182,400 bytes gives 102,400 MB, which is 100 GB.
                                    ' With 21,474,836,480 bytes free, that is 20,480 MB free and
                                    ' 81,920 MB (80 GB) used.
                                    Dim total As String = drive.TotalSize / 1024 / 1024
                                    Dim free As String = drive.TotalFreeSpace / 1024 / 1024
                                    Dim used As String = CDbl(total) - CDbl(free)
                                    ' The bar counts whole MB, so drive sizes in the terabyte
                                    ' range still fit in Integer. CInt rounds any fractional MB.
                                    pgbSpace.Maximum = CInt(total)
                                    pgbSpace.Value = CInt(used)
                                    Dim total1 As String = CDbl(total) / 1024
                                    Dim free1 As String = CDbl(free) / 1024
                                    Dim used1 As String = CDbl(used) / 1024
                                    ' FormatNumber uses the current culture's digit grouping and
                                    ' decimal places.
                                    txtTotal.Text = FormatNumber(total) & " MB ~ " & FormatNumber(total1) & " GB"
                                    txtFree.Text = FormatNumber(free) & " MB ~ " & FormatNumber(free1) & " GB"
                                    txtUsed.Text = FormatNumber(used) & " MB ~ " & FormatNumber(used1) & " GB"
                                    If bgwSpace.CancellationPending Then
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs until cancelled. Each pass points the three counters at the selected drive, shows their
    ''' values, then sleeps. If no ready drive matches cboDrives.Text, a pass only sleeps.
    ''' </summary>
    Private Sub bgwData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwData.DoWork
        Do While bgwData.CancellationPending = False
            Try
                For Each drive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
                    If drive.Name <> "A:\" And drive.Name <> "B:\" And drive.DriveType <> IO.DriveType.Network Then
                        If drive.IsReady = True Then
                            Dim driveItem As String = drive.VolumeLabel & " (" & drive.Name & ")"
                            Dim selectedItem As String = cboDrives.Text
                            If driveItem = selectedItem Then
                                ' For example, "C:\" becomes "C:". The instance is set again every
                                ' pass, so a new selection takes effect on the next pass.
                                Dim instanceName As String = drive.Name.Replace("\", "")
                                pcBytes.InstanceName = instanceName
                                pcRead.InstanceName = instanceName
                                pcWrite.InstanceName = instanceName
                                ' NextValue / 1024 gives KB, and / 1024 again gives MB. For
                                ' example, 3,145,728 becomes 3,072 KB, shown as about 3 MB.
                                Dim bytes As String = pcBytes.NextValue / 1024
                                Dim read As String = pcRead.NextValue / 1024
                                Dim write As String = pcWrite.NextValue / 1024
                                Dim bytes1 As String = CDbl(bytes) / 1024
                                Dim read1 As String = CDbl(read) / 1024
                                Dim write1 As String = CDbl(write) / 1024
                                txtBytes.Text = FormatNumber(bytes) & " KB ~ " & FormatNumber(bytes1) & " MB"
                                txtRead.Text = FormatNumber(read) & " KB ~ " & FormatNumber(read1) & " MB"
                                txtWrite.Text = FormatNumber(write) & " KB ~ " & FormatNumber(write1) & " MB"
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception
                ' MessageBox.Show blocks this worker until it is dismissed; the sleep and the next
                ' pass follow. An error that repeats every pass is therefore shown again each
                ' time.
                MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' slept becomes "1" after a sleep and "0" when the first box is not a positive
            ' Integer. It is reset to Nothing at the end of each pass.
            Dim slept As String
            Dim interval As Integer
            ' The two interval boxes are kept equal. A positive interval sleeps once here and the
            ' block below is skipped; an interval that is not a positive Integer sleeps 500 ms.
            If txtUpdate.Text <> "" Then
                If Integer.TryParse(txtUpdate.Text, interval) AndAlso interval > 0 Then
                    Threading.Thread.Sleep(interval)
                    slept = 1
                Else
                    slept = 0
                End If
            End If
            ' Example: both boxes "250" means the first block sleeps 250 ms and sets slept to "1",
            ' so nothing runs here. Both boxes "x" means slept is "0", TryParse fails, and the
            ' ElseIf sleeps 500 ms.
            If txtUpdate1.Text <> "" Then
                If Integer.TryParse(txtUpdate1.Text, interval) AndAlso interval > 0 And slept = 0 Then
                    Threading.Thread.Sleep(interval)
                    slept = 1
                ElseIf slept = 0 Then
                    Threading.Thread.Sleep(500)
                    slept = 0
                End If
            Else
                Threading.Thread.Sleep(500)
            End If
            slept = Nothing
        Loop
    End Sub
    ''' <summary>
    ''' Same steps as Form1_FormClosing, except both interval boxes are saved, one line each.
    ''' Form1_Load reads only the first line, so either format loads the same way.
    ''' </summary>
    Private Sub CloseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem1.Click
        Try
            bgwData.CancelAsync()
            bgwSpace.CancelAsync()
            Threading.Thread.Sleep(2000)
            Dim fileWriter As IO.StreamWriter = IO.File.CreateText(CurDir() & "\update.bin")
            Dim fileWriter1 As IO.StreamWriter = IO.File.CreateText(CurDir() & "\top.bin")
            fileWriter.WriteLine(txtUpdate.Text)
            fileWriter.WriteLine(txtUpdate1.Text)
            If chkTop.Checked = True Or chkTop1.Checked = True Then
                fileWriter1.WriteLine("1")
            ElseIf chkTop.Checked = False Or chkTop1.Checked = False Then
                fileWriter1.WriteLine("0")
            End If
            fileWriter.Close()
            fileWriter1.Close()
        Catch ex As Exception
            MessageBox.Show("An Error occured." & vbCrLf & "The Error returned is: " & ex.Message & vbCrLf & vbCrLf & "If you are running Vista or Windows 7, try running Drive Data Rate as Administrator.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        nicData.Visible = False
        End
    End Sub
    ''' <summary>
    ''' Same steps as CloseToolStripMenuItem1_Click. A change to what is saved has to be made in all
    ''' three close paths.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Try
            bgwData.CancelAsync()
            bgwSpace.CancelAsync()
            Threading.Thread.Sleep(2000)
            Dim fileWriter As IO.StreamWriter = IO.File.CreateText(CurDir() & "\update.bin")
            Dim fileWriter1 As IO.StreamWriter = IO.File.CreateText(CurDir() & "\top.bin")
            fileWriter.WriteLine(txtUpdate.Text)
            fileWriter.WriteLine(txtUpdate1.Text)
            If chkTop.Checked = True Or chkTop1.Checked = True Then
                fileWriter1.WriteLine("1")
            ElseIf chkTop.Checked = False Or chkTop1.Checked = False Then
                fileWriter1.WriteLine("0")
            End If
            fileWriter.Close()
            fileWriter1.Close()
        Catch ex As Exception
            MessageBox.Show("An Error occured." & vbCrLf & "The Error returned is: " & ex.Message & vbCrLf & vbCrLf & "If you are running Vista or Windows 7, try running Drive Data Rate as Administrator.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        nicData.Visible = False
        End
    End Sub
    ''' <summary>
    ''' Whichever box is clicked, both boxes and TopMost end up agreeing. Setting chkTop1 here runs
    ''' its handler too, which sets the same values again.
    ''' </summary>
    Private Sub chkTop_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTop.CheckStateChanged
        If chkTop.Checked = True Then
            chkTop.Checked = True
            chkTop1.Checked = True
            Me.TopMost = True
        ElseIf chkTop.Checked = False Then
            chkTop.Checked = False
            chkTop1.Checked = False
            Me.TopMost = False
        End If
    End Sub
    Private Sub chkTop1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTop1.CheckStateChanged
        If chkTop1.Checked = True Then
            chkTop.Checked = True
            chkTop1.Checked = True
            Me.TopMost = True
        ElseIf chkTop1.Checked = False Then
            chkTop.Checked = False
            chkTop1.Checked = False
            Me.TopMost = False
        End If
    End Sub
    ' Set while one interval box is being copied into the other. Under Mono a ToolStripTextBox
    ' raises TextChanged twice for one Text set, the first time with the old text, so without it
    ' the two handlers would set each other back without end.
    Private copyingUpdate As Boolean
    ''' <summary>
    ''' An emptied box becomes "1", so bgwData sleeps 1 ms rather than falling back to 500 ms. Any
    ''' other text, even text that is not a number, is copied across unchanged.
    ''' </summary>
    Private Sub txtUpdate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUpdate.TextChanged
        If copyingUpdate Then Exit Sub
        copyingUpdate = True
        If txtUpdate.Text = "" Then
            txtUpdate.Text = "1"
        End If
        txtUpdate1.Text = txtUpdate.Text
        copyingUpdate = False
    End Sub
    ''' <summary>
    ''' Mirror of txtUpdate_TextChanged for the other box; they share the same guard flag.
    ''' </summary>
    Private Sub txtUpdate1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUpdate1.TextChanged
        If copyingUpdate Then Exit Sub
        copyingUpdate = True
        If txtUpdate1.Text = "" Then
            txtUpdate1.Text = "1"
        End If
        txtUpdate.Text = txtUpdate1.Text
        copyingUpdate = False
    End Sub
    ''' <summary>
    ''' Brings the window back after Form1_SizeChanged has hidden it on minimize.
    ''' nicData_DoubleClick does the same.
    ''' </summary>
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Me.WindowState = FormWindowState.Normal
        Me.Visible = True
        Me.Activate()
        Me.WindowState = FormWindowState.Normal
        Me.Visible = True
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Minimizing hides the window and its taskbar button. After that it can only be reached
    ''' through btnShow or by double-clicking nicData.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If WindowState = FormWindowState.Minimized Then
            Me.Visible = False
            ShowInTaskbar = False
        ElseIf WindowState = FormWindowState.Normal Then
            Me.Visible = True
            ShowInTaskbar = True
        End If
    End Sub
    ''' <summary>
    ''' While a refresh is still running, including its one-second pause, further clicks are
    ''' ignored.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If bgwRefresh.IsBusy = False Then
            bgwRefresh.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the drive list on the worker thread, with the same filter and item format as
    ''' Form1_Load. The status boxes show "Refreshing...", then "Done!" for one second, then go
    ''' blank. bgwData and bgwSpace keep running meanwhile and can write to the same boxes.
    ''' </summary>
    Private Sub bgwRefresh_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwRefresh.DoWork
        txtBytes.Text = "Refreshing..."
        txtFree.Text = "Refreshing..."
        txtRead.Text = "Refreshing..."
        txtTotal.Text = "Refreshing..."
        txtUsed.Text = "Refreshing..."
        txtWrite.Text = "Refreshing..."
        pgbSpace.Value = 0
        ' Disabled while the list is emptied and refilled, so no drive can be picked from a
        ' half-built list.
        cboDrives.Enabled = False
        cboDrives.Items.Clear()
        gbSelected.Text = ""
        For Each drive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
            If drive.IsReady = True And drive.Name <> "A:\" And drive.Name <> "B:\" And drive.DriveType <> IO.DriveType.Network Then
                cboDrives.Items.Add(drive.VolumeLabel & " (" & drive.Name & ")")
            End If
        Next
        txtBytes.Text = "Done!"
        txtFree.Text = "Done!"
        txtRead.Text = "Done!"
        txtTotal.Text = "Done!"
        txtUsed.Text = "Done!"
        txtWrite.Text = "Done!"
        cboDrives.Enabled = True
        Threading.Thread.Sleep(1000)
        txtBytes.Text = ""
        txtFree.Text = ""
        txtRead.Text = ""
        txtTotal.Text = ""
        txtUsed.Text = ""
        txtWrite.Text = ""
    End Sub
    Private Sub nicData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles nicData.DoubleClick
        Me.WindowState = FormWindowState.Normal
        Me.Visible = True
        Me.Activate()
        Me.WindowState = FormWindowState.Normal
        Me.Visible = True
        Me.Activate()
    End Sub
    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        ' Shown modally, so this form waits until About closes.
        About.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reads the counters at whatever instance bgwData last set and divides by 1024 twice. For
    ''' example, 1,048,576 is shown as 1.00. Any exception leaves nicData.Text as it was.
    ''' </summary>
    Private Sub nicData_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nicData.MouseMove
        Try
            Dim bytes As String = pcBytes.NextValue / 1024 / 1024
            Dim read As String = pcRead.NextValue / 1024 / 1024
            Dim write As String = pcWrite.NextValue / 1024 / 1024
            nicData.Text = "Drive Data Rate" & vbCrLf & "MBps: " & FormatNumber(bytes) & vbCrLf & "Read MBps: " & FormatNumber(read) & vbCrLf & "Write MBps: " & FormatNumber(write)
        Catch ex As Exception
        End Try
    End Sub
End Class
