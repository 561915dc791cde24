' The program's jobs through frmMain's own handlers, against the module stand-in (stubs/).
' Run under Xvfb with stubs/modemlines.so preloaded (README).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmMain through its own toolbar and menu handlers while ModuleStandIn processes started
''' by Plug play the connected modules on pseudo-serial ports and in the registry, then checks the
''' status text, controls and port state that result. Each test gets a new instance that builds its
''' own form through Open; Dispose then disposes that form, unplugs every module still listed and
''' deletes tempDir, so no module or state file outlives a test. A modal dialog blocks the click
''' that opens it, so Answer must be called before that click. Plug and Unplug both call
''' ForgetRegistry so this process rereads keys the other process wrote or removed.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Every ModuleStandIn process still running; Dispose unplugs what is left here, so a failing
    ''' test leaves no registry keys or port link behind.
    ''' </summary>
    Private ReadOnly modules As New List(Of Process)
    ''' <summary>
    ''' Random folder per test holding the state files, the xdg-open script and the msiexec log;
    ''' Dispose deletes it recursively.
    ''' </summary>
    Private ReadOnly tempDir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private frm As frmMain

    '' Plugs in a module stand-in; its settings are saved in tempDir\ID.state
    Private Function Plug(ByVal id As String, ByVal port As String, ByVal ao As Integer, ByVal d As Integer, Optional ByVal silent As String = "") As Process
        ' The serial a module reports is "SN-" plus its ID, and its state file is named after the
        ' ID, so a second Plug with the same ID in one test resumes the values SVCR saved.
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", String.Join(" ", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ModuleStandIn.exe"), id, port, "SN-" & id, Path.Combine(tempDir, id & ".state"), ao, d, silent)) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        ' Blocks until the module reports that its COMn link exists, so frmMain never looks for a
        ' port that is not there yet; any other first line fails the test here.
        Assert.Equal("ready", p.StandardOutput.ReadLine())
        modules.Add(p)
        ModuleStandIn.ForgetRegistry()
        Return p
    End Function

    Private Sub Unplug(ByVal p As Process)
        ' Closing standard input ends the module's ReadToEnd, after which it stops socat and
        ' deletes its registry entries; waiting for exit ensures they are gone before the next
        ' step.
        p.StandardInput.Close()
        p.WaitForExit()
        modules.Remove(p)
        ModuleStandIn.ForgetRegistry()
    End Sub

    Private Function Open() As frmMain
        ' Kept in the field so AssertShows and Dispose reach the same form the test drives.
        frm = New frmMain
        frm.Show()
        Return frm
    End Function

    '' Answers the dialogs that open next, one action each, in order
    Private Sub Answer(ByVal ParamArray actions() As Action(Of Form))
        ' A Windows Forms timer ticks on the UI message loop, which a modal dialog keeps pumping
        ' while it blocks the test's click, so Tick can reach that dialog.
        Dim tmr As New Timer With {.Interval = 100}
        ' Dialogs already handled, so a dialog still visible on a later tick is not answered twice
        ' and each action goes to a distinct dialog.
        Dim answered As New List(Of Form)
        AddHandler tmr.Tick, Sub()
                                 For Each dialog As Form In Application.OpenForms
                                     If dialog.Visible AndAlso dialog.Modal AndAlso Not answered.Contains(dialog) Then
                                         answered.Add(dialog)
                                         ' With two actions, the first new dialog gets actions(0)
                                         ' at count 1; the second gets actions(1) at count 2, and
                                         ' the timer stops before running it.
                                         If answered.Count = actions.Length Then tmr.Stop()
                                         actions(answered.Count - 1)(dialog)
                                         ' One dialog per tick keeps the order; the next waits for
                                         ' a later tick.
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Second answer after a confirmed write, dismissing the modal dialog that follows it.
    ''' </summary>
    Private ReadOnly CloseIt As Action(Of Form) = Sub(dialog) dialog.Close()

    Private Sub AssertShows(ByVal ao As Integer, ByVal d As Integer)
        ' The NumericUpDown's Decimal value is cast; the combo's index is compared with the DoBurn
        ' code, 0 for OFF and 1 for ON.
        Assert.Equal(ao, CInt(frm.nudAo1Burn.Value))
        Assert.Equal(d, frm.cmbDo1Burn.SelectedIndex)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then frm.Dispose()
        ' ToArray copies the list because Unplug removes entries from modules during the loop.
        For Each p As Process In modules.ToArray()
            Unplug(p)
        Next
        Directory.Delete(tempDir, True)
    End Sub

    <Fact>
    Public Sub Start_ShowsDataConfigValuesUnconnected()
        ' A fresh DataConfig holds the defaults the unconnected form must display.
        Dim data As New DataConfig
        Open()
        Assert.Equal(frmMain.ProgramName, frm.Text)
        Assert.Equal("", frm.ToolStripStatusLabel3.Text)
        AssertShows(data.AoBurn, data.DoBurn)
        Assert.Equal("Connect", frm.tsbCon.Text)
        Assert.False(frm.tsbRead.Enabled Or frm.tsbWrite.Enabled)
    End Sub

    <Fact>
    Public Sub Connect_ReadsModuleValues_ReadAgain_Disconnect()
        Plug("RAIO20_0001", "COM5", 40, 1)
        Open().tsbCon.PerformClick()
        Assert.Equal("Disconnect", frm.tsbCon.Text)
        Assert.True(frm.tsbRead.Enabled And frm.tsbWrite.Enabled And frm.SerialPort1.IsOpen)
        AssertShows(40, 1)

        ' Changes the value in the module behind the form, so the following Read must fetch it
        ' from the module.
        Assert.Equal("OK", frm.SendCommand("WREGHOLDAO=77"))
        frm.tsbRead.PerformClick()
        Assert.Equal("Successfully. Load Config Module.", frm.ToolStripStatusLabel3.Text)
        AssertShows(77, 1)

        '' A value outside the controls' ranges is an error, and the panel and cursor come back
        Assert.Equal("OK", frm.SendCommand("WREGHOLDAO=150"))
        frm.tsbRead.PerformClick()
        Assert.StartsWith("Error!", frm.ToolStripStatusLabel3.Text)
        Assert.True(frm.PnlBase.Enabled And frm.Cursor Is Cursors.Default)

        frm.tsbCon.PerformClick()
        Assert.Equal("Connect", frm.tsbCon.Text)
        Assert.False(frm.SerialPort1.IsOpen Or frm.tsbRead.Enabled Or frm.tsbWrite.Enabled)
    End Sub

    <Fact>
    Public Sub ClosingTheForm_ClosesThePort()
        Dim openAtClose As Boolean = True
        Plug("RAIO20_0001", "COM5", 40, 1)
        Open().tsbCon.PerformClick()
        Assert.True(frm.SerialPort1.IsOpen)
        ' Added after the form's own handlers, so it sees the port as they left it.
        AddHandler frm.FormClosing, Sub() openAtClose = frm.SerialPort1.IsOpen
        frm.Close()
        Assert.False(openAtClose)
    End Sub

    <Fact>
    Public Sub Connect_UnpluggedModule_IsNotAvailable()
        ' Plugging then unplugging leaves no device key under the USB key, so Connect finds no
        ' module.
        Unplug(Plug("RAIO20_0001", "COM5", 40, 1))
        Open().tsbCon.PerformClick()
        Assert.Equal("Can't Open Port  (Module can't available)", frm.ToolStripStatusLabel3.Text)
        Assert.Equal("Connect", frm.tsbCon.Text)
    End Sub

    <Fact>
    Public Sub Connect_SilentModule_ClosesThePortAgain()
        ' A silent module links the port but never answers, so frmMain's first command runs into
        ' its TMOut timeout.
        Plug("RAIO20_0001", "COM5", 40, 1, "silent")
        Open().tsbCon.PerformClick()
        Assert.Equal("Can't Connect Module.", frm.ToolStripStatusLabel3.Text)
        Assert.Equal("Connect", frm.tsbCon.Text)
        Assert.False(frm.SerialPort1.IsOpen)
    End Sub

    <Fact>
    Public Sub Connect_TwoModules_TheChosenOneOrAbort()
        ' Filled by the dialog's action with the IDs the selector listed.
        Dim listed As New List(Of String)
        Plug("RAIO20_0001", "COM5", 40, 1)
        Plug("RAIO20_0002", "COM6", 75, 0)
        ' Registered before the click, since the selector opens modally inside the Connect
        ' handler.
        Answer(Sub(dialog)
                   Dim frmSelect As frmSelectUSB = CType(dialog, frmSelectUSB)
                   For Each item As Object In frmSelect.lstUsb.Items
                       listed.Add(CStr(item))
                   Next
                   frmSelect.lstUsb.SelectedItem = "RAIO20_0002"
                   frmSelect.btnOK.PerformClick()
               End Sub)
        Open().tsbCon.PerformClick()
        ' Sorted because the listing order follows registry enumeration.
        listed.Sort()
        Assert.Equal({"RAIO20_0001", "RAIO20_0002"}, listed)
        ' COM6 is RAIO20_0002's port, read by btnOK from that ID's Device Parameters key.
        Assert.Equal("COM6", frm.SerialPort1.PortName)
        AssertShows(75, 0)

        ' Disconnects, so the next click connects again and reopens the selector.
        frm.tsbCon.PerformClick()
        Answer(Sub(dialog) CType(dialog, frmSelectUSB).btnCancel.PerformClick())
        frm.tsbCon.PerformClick()
        Assert.Equal("Can't Open Port  (Abort by User)", frm.ToolStripStatusLabel3.Text)
        Assert.Equal("Connect", frm.tsbCon.Text)
    End Sub

    <Fact>
    Public Sub Write_SavesInTheModule_CancelWritesNothing()
        Dim module1 As Process = Plug("RAIO20_0001", "COM5", 40, 1)
        Open().tsbCon.PerformClick()
        frm.nudAo1Burn.Value = 65
        frm.cmbDo1Burn.SelectedIndex = 0
        ' Cancel must send nothing, so the read back shows the module's 40 and 1, not the 65 and 0
        ' just entered.
        Answer(Sub(dialog) CType(dialog, frmQuestion).btnCancel.PerformClick())
        frm.tsbWrite.PerformClick()
        frm.tsbRead.PerformClick()
        AssertShows(40, 1)

        frm.nudAo1Burn.Value = 65
        frm.cmbDo1Burn.SelectedIndex = 0
        Answer(Sub(dialog) CType(dialog, frmQuestion).btnOK.PerformClick(), CloseIt)
        frm.tsbWrite.PerformClick()
        Assert.Equal("Successfully. Write Module.", frm.ToolStripStatusLabel3.Text)

        '' Disconnect, restart the module (it starts with other values unless SVCR saved them), connect
        frm.tsbCon.PerformClick()
        Unplug(module1)
        ' The restarted module gets 10 and 1 as arguments, but its state file from SVCR wins, so
        ' seeing 65 and 0 proves the write was saved.
        Plug("RAIO20_0001", "COM5", 10, 1)
        frm.tsbCon.PerformClick()
        AssertShows(65, 0)
    End Sub

    <Fact>
    Public Sub Write_NoDoBurnoutChosen_SendsNothing()
        Plug("RAIO20_0001", "COM5", 40, 1)
        Open().tsbCon.PerformClick()
        frm.nudAo1Burn.Value = 65
        ' With no DO burnout chosen, the write must fail and leave the module at 40 and 1.
        frm.cmbDo1Burn.SelectedIndex = -1
        Answer(Sub(dialog) CType(dialog, frmQuestion).btnOK.PerformClick(), CloseIt)
        frm.tsbWrite.PerformClick()
        Assert.Equal("Not Successfully. Write Module. Please Try Again.", frm.ToolStripStatusLabel3.Text)
        frm.tsbRead.PerformClick()
        AssertShows(40, 1)
    End Sub

    <Fact>
    Public Sub SendCommand_PortClosed_ReturnsNothing()
        ' No Connect click, so the port is closed.
        Assert.Equal("", Open().SendCommand("RSN"))
        Assert.Equal("Device port not open", frm.ToolStripStatusLabel3.Text)
    End Sub

    <Fact>
    Public Sub About_ShowsTheConnectedModulesSerial()
        Dim shown As New List(Of String)
        Dim readAbout As Action(Of Form) = Sub(dialog)
                                               Dim frmAbout1 As frmAbout = CType(dialog, frmAbout)
                                               shown.Add(frmAbout1.lblProgramName.Text & "|" & frmAbout1.lblSerialNum.Enabled & "|" & frmAbout1.lblSerialNum.Text)
                                               frmAbout1.btnOK.PerformClick()
                                           End Sub
        Answer(readAbout)
        ' Unconnected, the serial label is disabled and keeps its bare caption; once connected,
        ' About asks the module with RSN and shows SN- plus the ID.
        Open().tsmiAbout.PerformClick()
        Plug("RAIO20_0001", "COM5", 40, 1)
        frm.tsbCon.PerformClick()
        Answer(readAbout)
        frm.tsmiAbout.PerformClick()
        Assert.Equal({frmMain.ProgramName & "|False|Serial No. :", frmMain.ProgramName & "|True|Serial No. : SN-RAIO20_0001"}, shown)
        Assert.Equal("", frm.ToolStripStatusLabel3.Text)
    End Sub

    <Fact>
    Public Sub ViewHelp_OpensTheDocument_OrSaysItCannot()
        Dim helpFile As String = Path.Combine(frmMain.GetAppPath(), "Help", "RAIO20-Utility_Document.pdf")
        Dim opened As String = Path.Combine(tempDir, "opened")
        Dim captions As New List(Of String)
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")

        ' A shell script named xdg-open, put first on PATH, records the path it is given in the
        ' opened file.
        File.WriteAllText(Path.Combine(tempDir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(tempDir, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", tempDir & ":" & oldPath)
        Try
            Open().tsmiViewHelp.PerformClick()
            Dim waited As Stopwatch = Stopwatch.StartNew()
            ' Polls up to ten seconds, since the script runs in another process.
            Do Until File.Exists(opened) OrElse waited.ElapsedMilliseconds > 10000
                Threading.Thread.Sleep(100)
            Loop
            Assert.Equal(helpFile, File.ReadAllText(opened).Trim())

            ' With the help file moved away, the click must show one error dialog captioned with
            ' the program name; the finally block puts the file back even if the click throws.
            File.Move(helpFile, helpFile & ".away")
            Try
                Answer(Sub(dialog)
                           captions.Add(dialog.Text)
                           dialog.Close()
                       End Sub)
                frm.tsmiViewHelp.PerformClick()
            Finally
                File.Move(helpFile & ".away", helpFile)
            End Try
            Assert.Equal({frmMain.ProgramName & " - Error"}, captions)
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

    <Fact>
    Public Sub Uninstall_RunsMsiexecAndEnds()
        Dim log As String = Path.Combine(tempDir, "msiexec.log")
        ' Runs the program as its own process with the /u switch, which must run msiexec and exit
        ' on its own within 30 seconds.
        Dim start As New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RAIO20.exe") & " /u=CODE123") With {.UseShellExecute = False}

        '' The program runs msiexec.exe from the System folder, "" on Mono: /msiexec.exe
        Process.Start("ln", "-sf " & Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/msiexec")) & " /msiexec.exe").WaitForExit()
        ' MONO_IOMAP=all lets Windows-style paths resolve on the case-sensitive file system.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Tells the msiexec script where to log its arguments; "/x CODE123" shows the code was
        ' passed for removal.
        start.EnvironmentVariables("MSIEXEC_LOG") = log
        Dim program As Process = Process.Start(start)
        Assert.True(program.WaitForExit(30000))
        Assert.Equal("/x CODE123", File.ReadAllText(log).Trim())
    End Sub

End Class
