' Stand-in for the RAIO20 module, a device these machines lack, and for Windows' USB serial driver
' that plugs it in. It writes the registry keys and values that frmMain.ReadPort reads, plays the
' module on a pseudo-terminal linked as COMn in the working folder (through socat) and answers the
' protocol that frmMain.SendCommand speaks. It unplugs when its standard input ends.
'
' Usage: ModuleStandIn ID COMn SERIAL STATEFILE AO DO [silent]
'   ID: device instance ID (contains DataConfig.Model); SERIAL: what RSN answers; STATEFILE: where
'   SVCR saves AO and DO, read back at start when it exists (else AO and DO as given); silent: no answers.
Public Module ModuleStandIn

    Private Const SerialComm As String = "HARDWARE\DEVICEMAP\SERIALCOMM"
    Private ReadOnly strUsbKey As String = New RAIO20.PortConfig().UsbCfg.key1

    Private strID, strPort, strSerial, strStateFile As String
    Private strAo, strDo As String

    Public Sub Main(ByVal args() As String)
        Dim socat As Process

        strID = args(0) : strPort = args(1) : strSerial = args(2) : strStateFile = args(3)
        strAo = args(4) : strDo = args(5)
        If File.Exists(strStateFile) Then
            Dim saved() As String = File.ReadAllText(strStateFile).Split(" "c)
            strAo = saved(0).Trim : strDo = saved(1).Trim
        End If

        Plug()
        socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & strPort & ",ignoreeof STDIO") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        If args.Length < 7 OrElse args(6) <> "silent" Then
            Dim thrServe As New Threading.Thread(Sub() Serve(socat)) With {.IsBackground = True}
            thrServe.Start()
        End If
        Do Until File.Exists(strPort)
            Threading.Thread.Sleep(50)
        Loop
        Console.WriteLine("ready")

        Console.In.ReadToEnd()
        socat.StandardInput.Close()     '' socat ends and removes the link
        socat.WaitForExit()
        Unplug()
    End Sub

    '' Reads "#FF" + command + CR, answers "FF>" + reply + CR
    Private Sub Serve(ByVal socat As Process)
        Dim strCommand As String = ""
        Dim intChar As Integer

        Do
            intChar = socat.StandardOutput.Read()
            If intChar = -1 Then Exit Do
            If intChar <> 13 Then
                strCommand &= ChrW(intChar)
                Continue Do
            End If
            If strCommand.StartsWith("#FF") Then
                socat.StandardInput.Write("FF>" & Answer(strCommand.Substring(3)) & vbCr)
                socat.StandardInput.Flush()
            End If
            strCommand = ""
        Loop
    End Sub

    Private Function Answer(ByVal strCommand As String) As String
        Select Case strCommand.Split("="c)(0)
            Case "RSN"
                Return strSerial
            Case "RREGHOLDAO"
                Return strAo
            Case "RREGHOLDDO"
                Return strDo
            Case "WREGHOLDAO"
                strAo = strCommand.Split("="c)(1)
                Return "OK"
            Case "WREGHOLDDO"
                strDo = strCommand.Split("="c)(1)
                Return "OK"
            Case "SVCR"
                File.WriteAllText(strStateFile, strAo & " " & strDo)
                Return "OK"
        End Select
        Return "ERR"
    End Function

    Private Function SerialCommName() As String
        Return "\Device\USBSER" & strPort.Substring(3).PadLeft(3, "0"c)
    End Function

    '' Mono keeps key names in lower case; a link with the real-case name makes GetSubKeyNames list
    '' the ID as Windows would
    Private Function CaseLink() As String
        Dim strStore As String = If(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH"), "/etc/mono/registry")
        Return Path.Combine(strStore, "LocalMachine", strUsbKey.ToLower.Replace("\", "/"), strID)
    End Function

    Private Sub Plug()
        Dim key As RegistryKey

        key = Registry.LocalMachine.CreateSubKey(strUsbKey & "\" & strID & "\Device Parameters")
        key.SetValue("PortName", strPort)
        key.Flush() : key.Close()
        key = Registry.LocalMachine.CreateSubKey(SerialComm)
        key.SetValue(SerialCommName, strPort)
        key.Flush() : key.Close()
        If strID <> strID.ToLower Then
            Process.Start("ln", "-sfn """ & strID.ToLower & """ """ & CaseLink() & """").WaitForExit()
        End If
    End Sub

    Private Sub Unplug()
        Dim key As RegistryKey

        ForgetRegistry()
        key = Registry.LocalMachine.OpenSubKey(SerialComm, True)
        key.DeleteValue(SerialCommName, False)
        key.Flush() : key.Close()
        If strID <> strID.ToLower Then File.Delete(CaseLink)
        Registry.LocalMachine.OpenSubKey(strUsbKey, True).DeleteSubKeyTree(strID)
    End Sub

    '' Mono reads each registry key's values once a process and keeps them; this drops what it keeps,
    '' so that what other processes wrote since is read anew
    Public Sub ForgetRegistry()
        Dim typKeyHandler As Type = Type.GetType("Microsoft.Win32.KeyHandler")
        For Each strField As String In {"key_to_handler", "dir_to_handler"}
            CType(typKeyHandler.GetField(strField, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Collections.IDictionary).Clear()
        Next
    End Sub

End Module
