<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user would, with SystemDrive pointing at a new temporary folder.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random temporary folder to stand in for the system drive;
    ''' Dispose deletes it with everything inside.
    ''' </summary>
    Private ReadOnly Drive As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly Form As Form1

    Public Sub New()
        ' Set before Form1 is built, since the tests expect changes under Drive to be logged.
        ' Environment variables are shared by the whole process, which is why test parallelization
        ' is disabled for the assembly.
        Environment.SetEnvironmentVariable("SystemDrive", Drive)
        Form = New Form1()
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Mono's NotifyIcon.Dispose leaves a shown icon to its finalizer, which would outlive the X connection.
        Form.NotifyTray.Visible = False
        ' The form is disposed before the folder is deleted, with the tray icon already hidden.
        Form.Dispose()
        Directory.Delete(Drive, True)
    End Sub

    ' Pumps the form's messages until the condition holds or five seconds have passed.
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        ' Each pass pumps the form's messages, so the form can act on watcher events between
        ' checks.
        Dim Limit As Date = Date.Now.AddSeconds(5)
        While Not condition() AndAlso Date.Now < Limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        ' The condition is checked once more after the loop, so one that becomes true right at the
        ' limit still passes; otherwise this returns False and the caller's Assert.True fails.
        Return condition()
    End Function

    Private Shared Function Logged(ByVal list As ListView, ByVal kind As String, ByVal file As String) As Boolean
        ' Matches the event kind in the first column and the full path in the second; every row
        ' must have at least two columns, or SubItems(1) throws.
        Return list.Items.Cast(Of ListViewItem).Any(Function(item) item.Text = kind AndAlso item.SubItems(1).Text = file)
    End Function

    ' Clicks the button; a timer that ticks inside the modal loop hands the dialog it opened to the action.
    Private Shared Sub ClickWithDialog(ByVal button As Button, ByVal action As Action(Of Form))
        ' PerformClick does not return while a modal dialog is open, so this timer, ticking on the
        ' same thread inside the dialog's loop, is the only way to reach the dialog.
        Dim Ticker As New Timer With {.Interval = 200}
        AddHandler Ticker.Tick, Sub()
                                    ' Picks the most recently opened modal form; if the click has
                                    ' not opened one yet, the timer keeps polling every 200 ms.
                                    Dim Dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(open) open.Modal)
                                    If Dialog Is Nothing Then Return
                                    ' Stopped before the action runs, so a slow action cannot be
                                    ' entered a second time by a later tick.
                                    Ticker.Stop()
                                    action(Dialog)
                                End Sub
        Ticker.Start()
        button.PerformClick()
        ' Reached only once the dialog has closed or the click opened none.
        Ticker.Dispose()
    End Sub

    ' Types a name into a file dialog and answers it with one of its buttons.
    Private Shared Sub Answer(ByVal dialog As Form, ByVal fileName As String, ByVal button As IButtonControl)
        ' Relies on the dialog's focused control being its file name box.
        dialog.ActiveControl.Text = fileName
        button.PerformClick()
    End Sub

    ' Returns a message box's text, which Mono keeps in this field, and closes the box.
    Private Shared Function CloseMessage(ByVal box As Form) As String
        box.Close()
        ' Read after Close; the field still holds the text once the box has closed.
        Return box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
    End Function

    <Fact>
    Public Sub FileMonitorLogsCreatedRenamedAndDeletedFilesWithATrayAlert()
        Dim Created As String = Path.Combine(Drive, "a.txt"), Renamed As String = Path.Combine(Drive, "b.txt")
        File.WriteAllText(Created, "x")
        ' Each step waits for its own log row before the next change, so the events arrive in
        ' order.
        Assert.True(WaitFor(Function() Logged(Form.ListView1, "File Created", Created)))
        ' A real rename: Mono's File.Move reports a creation and a deletion instead.
        Process.Start("mv", Created & " " & Renamed).WaitForExit()
        Assert.True(WaitFor(Function() Logged(Form.ListView1, "File Renamed", Renamed)))
        File.Delete(Renamed)
        Assert.True(WaitFor(Function() Logged(Form.ListView1, "File Deleted", Renamed)))
        ' After these file events, the tray icon is visible as the alert.
        Assert.True(Form.NotifyTray.Visible)
    End Sub

    <Fact>
    Public Sub SaveLogWritesTabSeparatedRowsAndCancelWritesNothing()
        Directory.CreateDirectory(Path.Combine(Drive, "folder"))
        ' Creating a single folder must produce exactly one row before saving.
        Assert.True(WaitFor(Function() Form.ListView1.Items.Count = 1))
        Dim Saved As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".txt")
        ClickWithDialog(Form.Button13, Sub(dialog) Answer(dialog, Saved, dialog.AcceptButton))
        Dim Row As ListViewItem = Form.ListView1.Items(0)
        ' One row gives exactly one line: its three columns joined by tabs.
        Assert.Equal({Row.Text & vbTab & Row.SubItems(1).Text & vbTab & Row.SubItems(2).Text}, File.ReadAllLines(Saved))
        ' The log file is closed once saved: nothing else holds it open.
        File.Open(Saved, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        File.Delete(Saved)
        ' Saved was deleted above, so its absence afterwards shows that Cancel wrote nothing.
        ClickWithDialog(Form.Button13, Sub(dialog) Answer(dialog, Saved, dialog.CancelButton))
        Assert.False(File.Exists(Saved))
    End Sub

    <Fact>
    Public Sub ClearLogEmptiesTheFileLog()
        Directory.CreateDirectory(Path.Combine(Drive, "folder"))
        Assert.True(WaitFor(Function() Form.ListView1.Items.Count = 1))
        Form.Button64.PerformClick()
        Assert.Empty(Form.ListView1.Items)
    End Sub

    <Fact>
    Public Sub ToolButtonsStartTheirToolsOrSayTheToolIsMissing()
        Dim ToolLog As String = Path.Combine(Drive, "tools.log")
        Dim SystemPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("TOOL_LOG", ToolLog)
        ' Puts the stub tools first on the Unix PATH (':'-separated), so each tool button runs a
        ' stub that records its name in TOOL_LOG.
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/windows-tools")) & ":" & SystemPath)
        ' PerformClick does nothing on a button that cannot be selected, so the tab holding the
        ' buttons must be shown first.
        Form.TabControl1.SelectedTab = Form.TabPage3
        For Each Tool As Button In Form.FlowLayoutPanel3.Controls
            ' Any dialog a tool opens is closed at once; a button that opens none simply returns.
            ClickWithDialog(Tool, Sub(dialog) dialog.Close())
        Next
        ' 25 is the number of tool names listed below; both lists are sorted because the tools may
        ' log in any order.
        Assert.True(WaitFor(Function() File.Exists(ToolLog) AndAlso File.ReadAllLines(ToolLog).Length = 25))
        Environment.SetEnvironmentVariable("PATH", SystemPath)
        Assert.Equal(("WSCUI.CPL Firewall.cpl cleanmgr dfrgui mobsync mblctr calc credwiz fsquirt DevicePairingWizard dialer DisplaySwitch " &
            "dpapimig dxdiag eventvwr iexpress LocationNotifications lpksetup Magnify MdSched migwiz MRT msconfig msdt msinfo32").Split(" "c).OrderBy(Function(name) name),
            File.ReadAllLines(ToolLog).OrderBy(Function(name) name))
        Dim Message As String = Nothing
        ' Button15 has no tool behind it and answers with a message box, whose text is compared
        ' word for word.
        ClickWithDialog(Form.Button15, Sub(dialog) Message = CloseMessage(dialog))
        Assert.Equal("Sorry, This Tool Is Not Avalaible On Your Operating System", Message)
    End Sub

    <Fact>
    Public Sub SupportButtonsEachSayWhenNothingOpensTheirLink()
        Form.TabControl1.SelectedTab = Form.TabPage4
        ' Each pair is a support button and the message it shows when no program opens its link.
        For Each Support In {(Form.Button1, "Sorry, You Have No E-MailClient Installed So No Support Trough E-Mail Is Possible."),
                             (Form.Button2, "Sorry, Live Web Support Not Avalaible At This Time"),
                             (Form.Button3, "Sorry, Site Not Avalaible At This Time")}
            Dim Message As String = Nothing
            ClickWithDialog(Support.Item1, Sub(dialog) Message = CloseMessage(dialog))
            Assert.Equal(Support.Item2, Message)
        Next
    End Sub

    <Fact>
    Public Sub StartShowsFormStartAndTheProcessLogListsOnlyExeFiles()
        Dim Shown As Form = Nothing
        Form.TabControl1.SelectedTab = Form.TabPage2
        ClickWithDialog(Form.Button20, Sub(dialog)
                                           Shown = dialog
                                           ' Clicking the dialog's AcceptButton closes it, and
                                           ' Button20's click then finishes.
                                           dialog.AcceptButton.PerformClick()
                                       End Sub)
        Assert.IsType(Of FormStart)(Shown)
        Assert.True(Form.FileSystemWatcherProcess.EnableRaisingEvents)
        Dim Program As String = Path.Combine(Drive, "tool.exe")
        ' The text file is written before the program, yet the final check allows only rows for
        ' tool.exe, so non-exe files must never be logged.
        File.WriteAllText(Path.Combine(Drive, "notes.txt"), "x")
        File.WriteAllText(Program, "x")
        Assert.True(WaitFor(Function() Logged(Form.ListView2, "File Created", Program)))
        File.Delete(Program)
        Assert.True(WaitFor(Function() Logged(Form.ListView2, "File Deleted", Program)))
        ' Both the creation row and the deletion row carry the same path.
        Assert.All(Form.ListView2.Items.Cast(Of ListViewItem), Sub(item) Assert.Equal(Program, item.SubItems(1).Text))
    End Sub

    <Fact>
    Public Sub SystemInformationShowListsThisMachineAndClearEmptiesIt()
        Form.TabControl1.SelectedTab = Form.TabPage6
        Form.Button63.PerformClick()
        ' Button63 fills the box with this machine's details; Button65 clears it.
        Assert.Contains(Environment.MachineName, Form.RichTextBox3.Text)
        Form.Button65.PerformClick()
        Assert.Empty(Form.RichTextBox3.Text)
    End Sub

    <Fact>
    Public Sub ApplyAddsOrRemovesTheStartupValueThatShowLists()
        Dim Run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        ' Any existing startup value is kept, so it can be put back afterwards.
        Dim Before As Object = Run.GetValue("System Security Expert")
        Form.TabControl1.SelectedTab = Form.TabPage6
        Try
            Form.CheckBox1.Checked = True
            Form.Button68.PerformClick()
            ' Button68 applies the checkbox to the Run key, and Button66 lists the key's values as
            ' "name = path".
            Form.Button66.PerformClick()
            Assert.Contains("System Security Expert = " & Application.ExecutablePath, Form.RichTextBox4.Text)
            Form.CheckBox1.Checked = False
            Form.Button68.PerformClick()
            Form.Button66.PerformClick()
            Assert.DoesNotContain("System Security Expert =", Form.RichTextBox4.Text)
            Assert.Contains("System Security Expert Will Start With Windows", Form.RichTextBox5.Text)
            ' RichTextBox5 collects a status line from each Apply, so it holds both messages.
            Assert.Contains("System Security Expert Will Not Start With Windows", Form.RichTextBox5.Text)
            Form.Button67.PerformClick()
            ' Button67 and Button69 clear the two boxes.
            Form.Button69.PerformClick()
            Assert.Empty(Form.RichTextBox4.Text & Form.RichTextBox5.Text)
        Finally
            ' If no value existed before, the value is left as the last Apply set it.
            If Before IsNot Nothing Then Run.SetValue("System Security Expert", Before)
            Run.Close()
        End Try
    End Sub
End Class
