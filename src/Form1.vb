' A Windows Forms toolbox form that opens support links, launches Windows utilities, watches the
' file system and manages a per-user startup entry. Two FileSystemWatcher components push events
' into two ListViews: disk events go to ListView1 as coloured rows, and process events go to
' ListView2. Deletions and watcher errors also raise a tray balloon through NotifyTray. ListView1
' can be saved as a tab-separated text file or cleared. The remaining buttons read environment
' details, list or change the current user's Run registry key, and write their results to three
' RichTextBoxes.
Imports System.IO
Imports System.Environment
Imports Microsoft.Win32
Imports System.Diagnostics
Imports System.Drawing
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Tray icon used for balloon alerts. In this file it is made visible only in the disk Deleted
    ''' and Error handlers, just before each balloon, because a balloon tip shows only while its
    ''' icon is visible.
    ''' </summary>
    Friend WithEvents NotifyTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox4 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox5 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Button69 As System.Windows.Forms.Button

    ''' <summary>
    ''' Passing a URL to Process.Start hands it to the shell, which opens the default browser. Any
    ''' exception, such as having no registered handler, ends in the same information box rather
    ''' than escaping the click handler.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Process.Start("http://update-site.example/")
        Catch ex As Exception
            MsgBox("Sorry, Site Not Avalaible At This Time", MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Process.Start("http://support-guestbook.example/")
        Catch ex As Exception
            MsgBox("Sorry, Live Web Support Not Avalaible At This Time", MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            ' A mailto target opens through whatever mail handler is registered. The message shown
            ' on failure assumes the cause is a missing mail client, but the Catch takes every
            ' exception.
            Process.Start("mailto:support@mail.example")
        Catch ex As Exception
            MsgBox("Sorry, You Have No E-MailClient Installed So No Support Trough E-Mail Is Possible.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Refresh only repaints the list. Rows are never reloaded here; they arrive one at a time from
    ''' the disk watcher handlers.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ListView1.Refresh()
    End Sub

    ''' <summary>
    ''' Like Button12, this only repaints ListView2, which is filled by
    ''' FileSystemWatcherProcess_Event.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ListView2.Refresh()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' The watcher is switched on before ShowDialog because ShowDialog does not return until
        ' FormStart closes. Nothing in this file turns it off again, so it keeps logging after the
        ' dialog is dismissed.
        FileSystemWatcherProcess.EnableRaisingEvents = True
        FormStart.ShowDialog()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub FileSystemWatcherDisk_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcherDisk.Changed
        ' Each row has three columns: event kind, full path and the GMT time. The Date from
        ' GmtTime is turned into text by implicit conversion, so its format follows the current
        ' culture.
        Dim item As ListViewItem = New ListViewItem(New String() {"File Changed", e.FullPath, My.Computer.Clock.GmtTime})
        ' Every log row in both lists gets the same key "itmq". A lookup by that key therefore
        ' matches all rows, not one.
        item.Name = "itmq"
        ' Colours separate event kinds at a glance: changed is orange, created green, deleted and
        ' error red, renamed yellow.
        item.ForeColor = Color.Orange
        ListView1.Items.Add(item)
    End Sub

    Private Sub FileSystemWatcherDisk_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcherDisk.Created
        Dim item As ListViewItem = New ListViewItem(New String() {"File Created", e.FullPath, My.Computer.Clock.GmtTime})
        item.Name = "itmq"
        item.ForeColor = Color.Green
        ListView1.Items.Add(item)
    End Sub

    Private Sub FileSystemWatcherDisk_Deleted(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcherDisk.Deleted
        Dim item As ListViewItem = New ListViewItem(New String() {"File Deleted", e.FullPath, My.Computer.Clock.GmtTime})
        item.Name = "itmq"
        item.ForeColor = Color.Red
        ListView1.Items.Add(item)
        ' Setting Visible again on each deletion is harmless and makes sure the balloon can
        ' appear. The 3000 is the timeout in milliseconds, which Windows may adjust.
        NotifyTray.Visible = True
        NotifyTray.ShowBalloonTip(3000, "System Security Expert", "File Deleted On Your Computer", ToolTipIcon.Error)
    End Sub

    ''' <summary>
    ''' The watcher raises Error when it cannot keep reporting, for example when its internal buffer
    ''' overflows. GetException supplies the exception whose text is logged.
    ''' </summary>
    Private Sub FileSystemWatcherDisk_Error(ByVal sender As Object, ByVal e As System.IO.ErrorEventArgs) Handles FileSystemWatcherDisk.Error
        ' The second column holds the error's message here, not a file path, so saved logs mix
        ' paths and error text in that column.
        Dim item As ListViewItem = New ListViewItem(New String() {"File Error", e.GetException.Message, My.Computer.Clock.GmtTime})
        item.Name = "itmq"
        item.ForeColor = Color.Red
        ListView1.Items.Add(item)
        NotifyTray.Visible = True
        NotifyTray.ShowBalloonTip(3000, "System Security Expert", "File Error Happend On Your Computer", ToolTipIcon.Error)
    End Sub

    Private Sub FileSystemWatcherDisk_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles FileSystemWatcherDisk.Renamed
        ' FullPath is the new name after the rename. The old path, held in OldFullPath, is not
        ' recorded.
        Dim item As ListViewItem = New ListViewItem(New String() {"File Renamed", e.FullPath, My.Computer.Clock.GmtTime})
        item.Name = "itmq"
        item.ForeColor = Color.Yellow
        ListView1.Items.Add(item)
    End Sub

    ''' <summary>
    ''' One handler serves all four events. RenamedEventArgs derives from FileSystemEventArgs, so
    ''' Renamed can bind to this signature. ChangeType.ToString builds the label: a creation logs
    ''' "File Created" and a rename logs "File Renamed". These rows keep the default colour and
    ''' raise no tray alert.
    ''' </summary>
    Private Sub FileSystemWatcherProcess_Event(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcherProcess.Changed, FileSystemWatcherProcess.Created, FileSystemWatcherProcess.Deleted, FileSystemWatcherProcess.Renamed
        Dim item As ListViewItem = New ListViewItem(New String() {"File " & e.ChangeType.ToString, e.FullPath, My.Computer.Clock.GmtTime})
        item.Name = "itmq"
        ListView2.Items.Add(item)
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        Dim Save As New SaveFileDialog()
        Save.Filter = "Text Files |*.txt|All Files |*.*"
        Save.Title = "Save LogFile"
        ' The dialog result is not checked; if the user cancels, OpenFile throws and, with no file
        ' name chosen, the Catch ends the save with nothing written and no message.
        Save.ShowDialog(Me)

        Dim sw As StreamWriter = Nothing
        Try
            ' OpenFile creates the file or overwrites an existing one with the chosen name. Only
            ' ListView1 is saved here; ListView2 has no save path in this file.
            sw = New StreamWriter(Save.OpenFile())
            For Each item As ListViewItem In ListView1.Items
                Dim fields As New List(Of String)
                ' SubItems includes the item's own text as its first entry, so each line holds
                ' every column in order. For example, a created-file row becomes "File Created", a
                ' tab, the path, a tab, then the time.
                For Each subItem As ListViewItem.ListViewSubItem In item.SubItems
                    fields.Add(subItem.Text)
                Next
                sw.WriteLine(String.Join(vbTab, fields))
            Next
            ' Flush pushes buffered text to disk before the Finally block closes the writer.
            sw.Flush()

        Catch ex As Exception
            If Save.FileName <> "" Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Closing in Finally releases the file handle whether the loop finished or threw.
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            ' A bare program name is resolved by the shell through the system search path. Any
            ' failure, not only an absent tool, shows the same "not available" message. Every
            ' launcher below follows this same pattern.
            Process.Start("cleanmgr")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' A .cpl name opens a Control Panel applet through its shell file association rather
            ' than running a program directly.
            Process.Start("Firewall.cpl")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            Process.Start("WSCUI.CPL")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            ' Same pattern as the other launchers: the shell resolves the name, and any exception
            ' produces the generic message.
            Process.Start("mobsync")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Try
            Process.Start("credwiz")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Try
            Process.Start("fsquirt")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Try
            Process.Start("DevicePairingWizard")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            Process.Start("dfrgui")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Try
            Process.Start("dialer")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Try
            Process.Start("DisplaySwitch")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Try
            Process.Start("dpapimig")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        Try
            Process.Start("dxdiag")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        Try
            Process.Start("eventvwr")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Try
            ' Calculator launcher. It differs from the others only in the program name passed to
            ' the shell.
            Process.Start("calc")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        Try
            Process.Start("iexpress")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        Try
            Process.Start("LocationNotifications")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        Try
            Process.Start("lpksetup")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Try
            Process.Start("Magnify")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Try
            Process.Start("mblctr")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        Try
            Process.Start("MdSched")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        Try
            Process.Start("migwiz")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        Try
            ' Launches by name through the shell. The error message is the same one every other
            ' tool button uses.
            Process.Start("MRT")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        Try
            Process.Start("msconfig")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        Try
            Process.Start("msdt")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        Try
            ' msinfo32 is resolved by the shell like the other tool names, and a failure falls
            ' into the shared Catch message.
            Process.Start("msinfo32")
        Catch ex As Exception
            MsgBox("Sorry, This Tool Is Not Avalaible On Your Operating System", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        ' Clears only the disk event log. ListView2 rows remain, and the watchers keep adding new
        ' rows.
        ListView1.Items.Clear()
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        ' Imports System.Environment lets MachineName, UserName, OSVersion and ProcessorCount be
        ' used unqualified. ProcessorCount reports logical processors, and OSVersion.ToString
        ' gives the platform name followed by the version number. The text box is overwritten, not
        ' appended.
        RichTextBox3.Text = "Computer Name: " & MachineName & vbNewLine & "User Name: " & UserName & vbNewLine & _
            "Operating System: " & OSVersion.ToString & vbNewLine & "Processors: " & ProcessorCount
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        RichTextBox4.Clear()
        ' OpenSubKey without a writable flag opens the key read-only and returns Nothing when the
        ' key does not exist. The check below stops the listing in that case and leaves the box
        ' empty. Only the current user's Run entries are read.
        Dim Run As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        If Run Is Nothing Then Exit Sub
        For Each ValueName As String In Run.GetValueNames()
            ' GetValue returns an Object, which the & operator turns into text. Each line reads
            ' "name = value".
            RichTextBox4.AppendText(ValueName & " = " & Run.GetValue(ValueName) & vbNewLine)
        Next
        Run.Close()
    End Sub

    Private Sub Button68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button68.Click
        ' CreateSubKey opens the key writable and creates it if it is absent. Both SetValue and
        ' DeleteValue below need that write access.
        Dim Run As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        If CheckBox1.Checked Then
            ' The fixed value name means checking the box again overwrites the existing entry
            ' instead of adding a second one. The stored path is the running executable's full
            ' path.
            Run.SetValue("System Security Expert", Application.ExecutablePath)
            RichTextBox5.AppendText("System Security Expert Will Start With Windows" & vbNewLine)
        Else
            ' Passing False tells DeleteValue not to throw when the value is absent, so unchecking
            ' the box when no entry exists still reports success.
            Run.DeleteValue("System Security Expert", False)
            RichTextBox5.AppendText("System Security Expert Will Not Start With Windows" & vbNewLine)
        End If
        ' The key is closed on both branches because they rejoin here.
        Run.Close()
    End Sub

    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        ' Clears the environment text only; nothing is re-read until Button63 is pressed again.
        RichTextBox3.Clear()
    End Sub

    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        ' Clears the listing only; the Run registry entries themselves are not changed.
        RichTextBox4.Clear()
    End Sub

    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button69.Click
        ' Clears the startup message log; the registry value written by Button68 stays as it is.
        RichTextBox5.Clear()
    End Sub

End Class
