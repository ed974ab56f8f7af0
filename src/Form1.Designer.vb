<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New TabControl()
        Me.TabControl1.Dock = DockStyle.Fill
        Me.TabPage1 = New TabPage()
        Me.TabPage1.Text = "File Monitor"
        Me.Button12 = New Button()
        Me.Button12.Text = "Refresh"
        Me.Button13 = New Button()
        Me.Button13.Text = "Save Log"
        Me.Button64 = New Button()
        Me.Button64.Text = "Clear Log"
        Me.ListView1 = New ListView()
        Me.ListView1.Dock = DockStyle.Fill
        Me.ListView1.View = View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Columns.Add("Event", 110)
        Me.ListView1.Columns.Add("Path", 430)
        Me.ListView1.Columns.Add("Time", 150)
        Me.FlowLayoutPanel1 = New FlowLayoutPanel()
        Me.FlowLayoutPanel1.Dock = DockStyle.Bottom
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.AddRange(New Control() {Me.Button12, Me.Button13, Me.Button64})
        Me.TabPage1.Controls.AddRange(New Control() {Me.ListView1, Me.FlowLayoutPanel1})
        Me.TabPage2 = New TabPage()
        Me.TabPage2.Text = "Process Monitor"
        Me.Button19 = New Button()
        Me.Button19.Text = "Refresh"
        Me.Button20 = New Button()
        Me.Button20.Text = "Start"
        Me.ListView2 = New ListView()
        Me.ListView2.Dock = DockStyle.Fill
        Me.ListView2.View = View.Details
        Me.ListView2.FullRowSelect = True
        Me.ListView2.Columns.Add("Event", 110)
        Me.ListView2.Columns.Add("Path", 430)
        Me.ListView2.Columns.Add("Time", 150)
        Me.FlowLayoutPanel2 = New FlowLayoutPanel()
        Me.FlowLayoutPanel2.Dock = DockStyle.Bottom
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.AddRange(New Control() {Me.Button19, Me.Button20})
        Me.TabPage2.Controls.AddRange(New Control() {Me.ListView2, Me.FlowLayoutPanel2})
        Me.TabPage3 = New TabPage()
        Me.TabPage3.Text = "Tools"
        Me.Button5 = New Button()
        Me.Button5.AutoSize = True
        Me.Button5.Text = "Security Center"
        Me.Button6 = New Button()
        Me.Button6.AutoSize = True
        Me.Button6.Text = "Windows Firewall"
        Me.Button8 = New Button()
        Me.Button8.AutoSize = True
        Me.Button8.Text = "Disk Cleanup"
        Me.Button9 = New Button()
        Me.Button9.AutoSize = True
        Me.Button9.Text = "Disk Defragmenter"
        Me.Button10 = New Button()
        Me.Button10.AutoSize = True
        Me.Button10.Text = "Sync Center"
        Me.Button14 = New Button()
        Me.Button14.AutoSize = True
        Me.Button14.Text = "Mobility Center"
        Me.Button15 = New Button()
        Me.Button15.AutoSize = True
        Me.Button15.Text = "Calculator"
        Me.Button16 = New Button()
        Me.Button16.AutoSize = True
        Me.Button16.Text = "Credential Backup"
        Me.Button17 = New Button()
        Me.Button17.AutoSize = True
        Me.Button17.Text = "Bluetooth File Transfer"
        Me.Button18 = New Button()
        Me.Button18.AutoSize = True
        Me.Button18.Text = "Add A Device"
        Me.Button23 = New Button()
        Me.Button23.AutoSize = True
        Me.Button23.Text = "Phone Dialer"
        Me.Button24 = New Button()
        Me.Button24.AutoSize = True
        Me.Button24.Text = "Display Switch"
        Me.Button25 = New Button()
        Me.Button25.AutoSize = True
        Me.Button25.Text = "Protected Content Migration"
        Me.Button26 = New Button()
        Me.Button26.AutoSize = True
        Me.Button26.Text = "DirectX Diagnostic Tool"
        Me.Button27 = New Button()
        Me.Button27.AutoSize = True
        Me.Button27.Text = "Event Viewer"
        Me.Button28 = New Button()
        Me.Button28.AutoSize = True
        Me.Button28.Text = "IExpress Wizard"
        Me.Button29 = New Button()
        Me.Button29.AutoSize = True
        Me.Button29.Text = "Location Activity"
        Me.Button30 = New Button()
        Me.Button30.AutoSize = True
        Me.Button30.Text = "Language Packs"
        Me.Button31 = New Button()
        Me.Button31.AutoSize = True
        Me.Button31.Text = "Magnifier"
        Me.Button32 = New Button()
        Me.Button32.AutoSize = True
        Me.Button32.Text = "Memory Diagnostic"
        Me.Button33 = New Button()
        Me.Button33.AutoSize = True
        Me.Button33.Text = "Easy Transfer"
        Me.Button34 = New Button()
        Me.Button34.AutoSize = True
        Me.Button34.Text = "Malicious Software Removal Tool"
        Me.Button35 = New Button()
        Me.Button35.AutoSize = True
        Me.Button35.Text = "System Configuration"
        Me.Button36 = New Button()
        Me.Button36.AutoSize = True
        Me.Button36.Text = "Support Diagnostic Tool"
        Me.Button37 = New Button()
        Me.Button37.AutoSize = True
        Me.Button37.Text = "System Information"
        Me.FlowLayoutPanel3 = New FlowLayoutPanel()
        Me.FlowLayoutPanel3.Dock = DockStyle.Fill
        Me.FlowLayoutPanel3.Controls.AddRange(New Control() {Me.Button5, Me.Button6, Me.Button8, Me.Button9, Me.Button10, Me.Button14, Me.Button15, Me.Button16, Me.Button17,
            Me.Button18, Me.Button23, Me.Button24, Me.Button25, Me.Button26, Me.Button27, Me.Button28, Me.Button29, Me.Button30,
            Me.Button31, Me.Button32, Me.Button33, Me.Button34, Me.Button35, Me.Button36, Me.Button37})
        Me.TabPage3.Controls.Add(Me.FlowLayoutPanel3)
        Me.TabPage4 = New TabPage()
        Me.TabPage4.Text = "Support"
        Me.Button1 = New Button()
        Me.Button1.AutoSize = True
        Me.Button1.Text = "E-Mail Support"
        Me.Button2 = New Button()
        Me.Button2.AutoSize = True
        Me.Button2.Text = "Live Web Support"
        Me.Button3 = New Button()
        Me.Button3.AutoSize = True
        Me.Button3.Text = "Check For Updates"
        Me.FlowLayoutPanel4 = New FlowLayoutPanel()
        Me.FlowLayoutPanel4.Dock = DockStyle.Fill
        Me.FlowLayoutPanel4.Controls.AddRange(New Control() {Me.Button1, Me.Button2, Me.Button3})
        Me.TabPage4.Controls.Add(Me.FlowLayoutPanel4)
        Me.TabPage6 = New TabPage()
        Me.TabPage6.Text = "System"
        Me.GroupBox11 = New GroupBox()
        Me.GroupBox11.Dock = DockStyle.Top
        Me.GroupBox11.Height = 150
        Me.GroupBox11.Text = "Start With Windows"
        Me.RichTextBox5 = New RichTextBox()
        Me.RichTextBox5.Dock = DockStyle.Fill
        Me.Button68 = New Button()
        Me.Button68.Dock = DockStyle.Right
        Me.Button68.Text = "Apply"
        Me.Button69 = New Button()
        Me.Button69.Dock = DockStyle.Right
        Me.Button69.Text = "Clear"
        Me.CheckBox1 = New CheckBox()
        Me.CheckBox1.Dock = DockStyle.Top
        Me.CheckBox1.Text = "Start System Security Expert With Windows"
        Me.GroupBox11.Controls.AddRange(New Control() {Me.RichTextBox5, Me.Button68, Me.Button69, Me.CheckBox1})
        Me.GroupBox10 = New GroupBox()
        Me.GroupBox10.Dock = DockStyle.Top
        Me.GroupBox10.Height = 150
        Me.GroupBox10.Text = "Startup Programs"
        Me.RichTextBox4 = New RichTextBox()
        Me.RichTextBox4.Dock = DockStyle.Fill
        Me.Button66 = New Button()
        Me.Button66.Dock = DockStyle.Right
        Me.Button66.Text = "Show"
        Me.Button67 = New Button()
        Me.Button67.Dock = DockStyle.Right
        Me.Button67.Text = "Clear"
        Me.GroupBox10.Controls.AddRange(New Control() {Me.RichTextBox4, Me.Button66, Me.Button67})
        Me.GroupBox9 = New GroupBox()
        Me.GroupBox9.Dock = DockStyle.Top
        Me.GroupBox9.Height = 150
        Me.GroupBox9.Text = "System Information"
        Me.RichTextBox3 = New RichTextBox()
        Me.RichTextBox3.Dock = DockStyle.Fill
        Me.Button63 = New Button()
        Me.Button63.Dock = DockStyle.Right
        Me.Button63.Text = "Show"
        Me.Button65 = New Button()
        Me.Button65.Dock = DockStyle.Right
        Me.Button65.Text = "Clear"
        Me.GroupBox9.Controls.AddRange(New Control() {Me.RichTextBox3, Me.Button63, Me.Button65})
        Me.TabPage6.Controls.AddRange(New Control() {Me.GroupBox11, Me.GroupBox10, Me.GroupBox9})
        Me.TabControl1.Controls.AddRange(New Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage6})
        Me.NotifyTray = New NotifyIcon(Me.components)
        Me.NotifyTray.Icon = System.Drawing.SystemIcons.Shield
        Me.NotifyTray.Text = "System Security Expert"
        Me.FileSystemWatcherDisk = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcherDisk.Path = System.IO.Path.GetFullPath(System.Environment.GetEnvironmentVariable("SystemDrive") & "\")
        Me.FileSystemWatcherDisk.IncludeSubdirectories = True
        Me.FileSystemWatcherDisk.SynchronizingObject = Me
        Me.FileSystemWatcherDisk.EnableRaisingEvents = True
        Me.FileSystemWatcherProcess = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcherProcess.Path = Me.FileSystemWatcherDisk.Path
        Me.FileSystemWatcherProcess.Filter = "*.exe"
        Me.FileSystemWatcherProcess.IncludeSubdirectories = True
        Me.FileSystemWatcherProcess.SynchronizingObject = Me
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.Controls.Add(Me.TabControl1)
        Me.Text = "System Security Expert"
    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FileSystemWatcherDisk As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcherProcess As System.IO.FileSystemWatcher
End Class
