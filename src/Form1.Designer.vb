<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.gbSelected = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtUsed = New System.Windows.Forms.TextBox()
        Me.txtFree = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pgbSpace = New System.Windows.Forms.ProgressBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtWrite = New System.Windows.Forms.TextBox()
        Me.txtRead = New System.Windows.Forms.TextBox()
        Me.txtBytes = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboDrives = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pcRead = New System.Diagnostics.PerformanceCounter()
        Me.bgwSpace = New System.ComponentModel.BackgroundWorker()
        Me.timSpace = New System.Windows.Forms.Timer(Me.components)
        Me.bgwData = New System.ComponentModel.BackgroundWorker()
        Me.pcBytes = New System.Diagnostics.PerformanceCounter()
        Me.pcWrite = New System.Diagnostics.PerformanceCounter()
        Me.nicData = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkTop1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeUpdateIntervialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtUpdate1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChangeUpdateIntervalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtUpdate = New System.Windows.Forms.ToolStripTextBox()
        Me.bgwRefresh = New System.ComponentModel.BackgroundWorker()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.gbSelected.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pcRead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcBytes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnRefresh)
        Me.GroupBox1.Controls.Add(Me.gbSelected)
        Me.GroupBox1.Controls.Add(Me.cboDrives)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox1.Location = New System.Drawing.Point(8, 33)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 292)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Drive Data Rate"
        '
        'btnRefresh
        '
        Me.btnRefresh.ForeColor = System.Drawing.Color.Black
        Me.btnRefresh.Location = New System.Drawing.Point(257, 19)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(56, 21)
        Me.btnRefresh.TabIndex = 3
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'gbSelected
        '
        Me.gbSelected.Controls.Add(Me.GroupBox3)
        Me.gbSelected.Controls.Add(Me.GroupBox2)
        Me.gbSelected.Location = New System.Drawing.Point(6, 46)
        Me.gbSelected.Name = "gbSelected"
        Me.gbSelected.Size = New System.Drawing.Size(319, 241)
        Me.gbSelected.TabIndex = 2
        Me.gbSelected.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.txtUsed)
        Me.GroupBox3.Controls.Add(Me.txtFree)
        Me.GroupBox3.Controls.Add(Me.txtTotal)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.pgbSpace)
        Me.GroupBox3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox3.Location = New System.Drawing.Point(5, 118)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(308, 118)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Drive Space:"
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Location = New System.Drawing.Point(229, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(73, 73)
        Me.Panel1.TabIndex = 7
        '
        'txtUsed
        '
        Me.txtUsed.Location = New System.Drawing.Point(44, 91)
        Me.txtUsed.Name = "txtUsed"
        Me.txtUsed.ReadOnly = True
        Me.txtUsed.Size = New System.Drawing.Size(179, 20)
        Me.txtUsed.TabIndex = 6
        Me.txtUsed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFree
        '
        Me.txtFree.Location = New System.Drawing.Point(44, 65)
        Me.txtFree.Name = "txtFree"
        Me.txtFree.ReadOnly = True
        Me.txtFree.Size = New System.Drawing.Size(179, 20)
        Me.txtFree.TabIndex = 5
        Me.txtFree.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(44, 39)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(179, 20)
        Me.txtTotal.TabIndex = 4
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Used:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(7, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Free:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(4, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Total:"
        '
        'pgbSpace
        '
        Me.pgbSpace.Location = New System.Drawing.Point(6, 19)
        Me.pgbSpace.Name = "pgbSpace"
        Me.pgbSpace.Size = New System.Drawing.Size(296, 14)
        Me.pgbSpace.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtWrite)
        Me.GroupBox2.Controls.Add(Me.txtRead)
        Me.GroupBox2.Controls.Add(Me.txtBytes)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox2.Location = New System.Drawing.Point(5, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(308, 93)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Data Rates:"
        '
        'txtWrite
        '
        Me.txtWrite.Location = New System.Drawing.Point(123, 65)
        Me.txtWrite.Name = "txtWrite"
        Me.txtWrite.ReadOnly = True
        Me.txtWrite.Size = New System.Drawing.Size(179, 20)
        Me.txtWrite.TabIndex = 11
        Me.txtWrite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRead
        '
        Me.txtRead.Location = New System.Drawing.Point(123, 39)
        Me.txtRead.Name = "txtRead"
        Me.txtRead.ReadOnly = True
        Me.txtRead.Size = New System.Drawing.Size(179, 20)
        Me.txtRead.TabIndex = 10
        Me.txtRead.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBytes
        '
        Me.txtBytes.Location = New System.Drawing.Point(104, 13)
        Me.txtBytes.Name = "txtBytes"
        Me.txtBytes.ReadOnly = True
        Me.txtBytes.Size = New System.Drawing.Size(198, 20)
        Me.txtBytes.TabIndex = 9
        Me.txtBytes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Read MB per second:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Write MB per second:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Bytes per second:"
        '
        'cboDrives
        '
        Me.cboDrives.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrives.FormattingEnabled = True
        Me.cboDrives.Location = New System.Drawing.Point(80, 19)
        Me.cboDrives.Name = "cboDrives"
        Me.cboDrives.Size = New System.Drawing.Size(171, 21)
        Me.cboDrives.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Drive:"
        '
        'pcRead
        '
        Me.pcRead.CategoryName = "LogicalDisk"
        Me.pcRead.CounterName = "Disk Read Bytes/sec"
        '
        'bgwSpace
        '
        Me.bgwSpace.WorkerSupportsCancellation = True
        '
        'timSpace
        '
        Me.timSpace.Interval = 500
        '
        'bgwData
        '
        Me.bgwData.WorkerSupportsCancellation = True
        '
        'pcBytes
        '
        Me.pcBytes.CategoryName = "LogicalDisk"
        Me.pcBytes.CounterName = "Disk Bytes/sec"
        '
        'pcWrite
        '
        Me.pcWrite.CategoryName = "LogicalDisk"
        Me.pcWrite.CounterName = "Disk Write Bytes/sec"
        '
        'nicData
        '
        Me.nicData.ContextMenuStrip = Me.ContextMenuStrip1
        Me.nicData.Icon = CType(resources.GetObject("nicData.Icon"), System.Drawing.Icon)
        Me.nicData.Text = "Drive Data Rate"
        Me.nicData.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnShow, Me.chkTop1, Me.ChangeUpdateIntervialToolStripMenuItem, Me.ToolStripSeparator2, Me.CloseToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(202, 98)
        '
        'btnShow
        '
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(201, 22)
        Me.btnShow.Text = "Show Drive Data Rate"
        '
        'chkTop1
        '
        Me.chkTop1.CheckOnClick = True
        Me.chkTop1.Name = "chkTop1"
        Me.chkTop1.Size = New System.Drawing.Size(201, 22)
        Me.chkTop1.Text = "Always On Top"
        '
        'ChangeUpdateIntervialToolStripMenuItem
        '
        Me.ChangeUpdateIntervialToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtUpdate1})
        Me.ChangeUpdateIntervialToolStripMenuItem.Name = "ChangeUpdateIntervialToolStripMenuItem"
        Me.ChangeUpdateIntervialToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ChangeUpdateIntervialToolStripMenuItem.Text = "Change Update Interval:"
        '
        'txtUpdate1
        '
        Me.txtUpdate1.Name = "txtUpdate1"
        Me.txtUpdate1.Size = New System.Drawing.Size(100, 23)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(198, 6)
        '
        'CloseToolStripMenuItem1
        '
        Me.CloseToolStripMenuItem1.Name = "CloseToolStripMenuItem1"
        Me.CloseToolStripMenuItem1.Size = New System.Drawing.Size(201, 22)
        Me.CloseToolStripMenuItem1.Text = "Close"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(346, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.chkTop, Me.ToolStripSeparator1, Me.ChangeUpdateIntervalToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'chkTop
        '
        Me.chkTop.CheckOnClick = True
        Me.chkTop.Name = "chkTop"
        Me.chkTop.Size = New System.Drawing.Size(201, 22)
        Me.chkTop.Text = "Always On Top"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        '
        'ChangeUpdateIntervalToolStripMenuItem
        '
        Me.ChangeUpdateIntervalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtUpdate})
        Me.ChangeUpdateIntervalToolStripMenuItem.Name = "ChangeUpdateIntervalToolStripMenuItem"
        Me.ChangeUpdateIntervalToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ChangeUpdateIntervalToolStripMenuItem.Text = "Change Update Interval:"
        Me.ChangeUpdateIntervalToolStripMenuItem.ToolTipText = "Change Update Interval in Milliseconds"
        '
        'txtUpdate
        '
        Me.txtUpdate.Name = "txtUpdate"
        Me.txtUpdate.Size = New System.Drawing.Size(100, 23)
        Me.txtUpdate.Text = "500"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAbout})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'btnAbout
        '
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(190, 22)
        Me.btnAbout.Text = "About Drive Data Rate"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 327)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drive Data Rate"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbSelected.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pcRead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcBytes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcWrite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboDrives As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbSelected As System.Windows.Forms.GroupBox
    Friend WithEvents pcRead As System.Diagnostics.PerformanceCounter
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtWrite As System.Windows.Forms.TextBox
    Friend WithEvents txtRead As System.Windows.Forms.TextBox
    Friend WithEvents txtBytes As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUsed As System.Windows.Forms.TextBox
    Friend WithEvents txtFree As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pgbSpace As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bgwSpace As System.ComponentModel.BackgroundWorker
    Friend WithEvents timSpace As System.Windows.Forms.Timer
    Friend WithEvents bgwData As System.ComponentModel.BackgroundWorker
    Friend WithEvents pcBytes As System.Diagnostics.PerformanceCounter
    Friend WithEvents pcWrite As System.Diagnostics.PerformanceCounter
    Friend WithEvents nicData As System.Windows.Forms.NotifyIcon
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChangeUpdateIntervalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtUpdate As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents chkTop1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeUpdateIntervialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtUpdate1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents bgwRefresh As System.ComponentModel.BackgroundWorker
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAbout As System.Windows.Forms.ToolStripMenuItem

End Class
