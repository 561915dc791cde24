''' <summary>
''' Configures a module over a USB serial link. ReadPort finds the module's COM port in the
''' registry, and OpenUSBPort opens SerialPort1 at 9600 baud, 8 data bits, no parity and 1 stop bit,
''' then checks the link with one command. The form exchanges text commands to read and write two
''' settings, AoBurn and DoBurn. Connecting runs OpenUSBPort, then ReadModuleConfig fills the shared
''' data object and RefreshControl copies it into the controls. Writing runs the other way:
''' SaveFrmControl copies the controls into data and WriteModule sends the values, then SVCR.
''' SendCommand blocks in a DoEvents loop that ends on a carriage return or when Timer1 sets
''' timeOutFlag, and status messages shown through ShowTssl are cleared later by tmrClr.
''' </summary>
Public Class frmMain

#Region " Variable Globle "
    Public Shared ProgramName As String = "Zaldedor RAIO20 Utility"

    Public port As New PortConfig
    Public data As New DataConfig
    Public dataBuff As DataConfig = data

    '' Variable Private
    Private InitialFileHelp As String = "RAIO20-Utility_Document.pdf"
    ''' <summary>
    ''' Set only by Timer1_Tick and polled by SendCommand's wait loop. The tick can run only because
    ''' that loop calls Application.DoEvents.
    ''' </summary>
    Private timeOutFlag As Boolean
    Private EventClr As EventButton           '' Event Stop Clr Message
    Private frmAbout1 As New frmAbout         '' Page about

    Private Delegate Sub EventButton(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region " Initial Function "
    Public Sub New()
        Dim strParam As String
        Dim strArr() As String = System.Environment.GetCommandLineArgs()
        Dim productCode As String
        Dim programFolder As String
        Dim startInfo As System.Diagnostics.ProcessStartInfo

        ' Each argument is split on "=". For example "/U=ABC" lowercases to "/u" in its first
        ' part, so the product code is "ABC". The executable path, which comes first in the list,
        ' does not match.
        For Each strParam In strArr
            If strParam.Split("="c)(0).ToLower = "/u" Then
                productCode = strParam.Split("="c)(1)
                programFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
                ' The product code is handed to msiexec /x from the System folder, and the process
                ' then ends before InitializeComponent runs, so no form is shown.
                startInfo = New System.Diagnostics.ProcessStartInfo(programFolder & "\msiexec.exe", "/x " & productCode)

                System.Diagnostics.Process.Start(startInfo)
                Me.Close()
                System.Windows.Forms.Application.Exit()
                End
            End If
        Next

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Directory holding the running assembly. The help viewer builds its file path from it.
    ''' </summary>
    Public Shared Function GetAppPath() As String
        Return System.IO.Path.GetDirectoryName([Reflection].Assembly.GetExecutingAssembly.Location)

    End Function

#End Region

#Region " His Function "

    ''' <summary>
    ''' Function Read Port COM of USB converter
    ''' </summary>
    ''' <returns>Return String name port <br>#1 -> Fail. Message (Module can't available)
    ''' <br>#2 -> Fail. Message (Can't Open Port)
    ''' <br>#3 -> Fail. Message (Abort by User)
    ''' <br>#4 -> Success. Return Name Port (COMx)</br></returns>
    ''' <remarks>Function close form frmSelectUSB.vb <br>Example : ReadPort()</br> </remarks>
    Public Function ReadPort() As String
        Dim frmSelect As frmSelectUSB
        Dim key As Microsoft.Win32.RegistryKey = Nothing
        Dim colUsbIdConnect As New Collection
        Dim colUsbComAvailable As New Collection
        Dim strUsbconnect As String
        Dim strComAvailable As String
        Dim strResult As String
        Dim strValue As String
        Dim key2 As Microsoft.Win32.RegistryKey = Nothing
        Dim key3 As Microsoft.Win32.RegistryKey
        Dim strID As String
        Dim strComActive As String
        Dim strComAvailable2 As String

        Try
            frmSelect = New frmSelectUSB

            ' key1 under HKLM lists device instance subkeys, and only those whose name contains
            ' data.Model are kept as candidates.
            key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(port.UsbCfg.key1)

            For Each strUsbconnect In key.GetSubKeyNames
                If strUsbconnect.Contains(data.Model) Then
                    colUsbIdConnect.Add(strUsbconnect)
                End If
            Next

            ' SERIALCOMM maps device value names to COM port names. Only entries whose name
            ' contains \Device\USBSER are kept.
            key2 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HARDWARE\\DEVICEMAP\\SERIALCOMM")
            For Each strComAvailable In key2.GetValueNames
                If strComAvailable.Contains("\Device\USBSER") Then
                    colUsbComAvailable.Add(strComAvailable)
                End If
            Next

            ' A candidate counts as available only if the PortName in its Device Parameters equals
            ' the data of one of the USBSER entries, which ties a registered instance to a port
            ' that is listed in SERIALCOMM.
            For Each strID In colUsbIdConnect
                key3 = key.OpenSubKey(strID & "\Device Parameters")
                strComActive = key3.GetValue("PortName").ToString
                key3.Close()

                For Each strComAvailable2 In colUsbComAvailable
                    If strComActive = key2.GetValue(strComAvailable2).ToString Then
                        frmSelect.colUsbAvailable.Add(strID)
                    End If
                Next
            Next

            ' Zero matches gives a message. One match is read straight from the registry;
            ' Collection is 1-based, hence Item(1). With several matches the user picks one in
            ' frmSelectUSB.
            If frmSelect.colUsbAvailable.Count = 0 Then
                strResult = "Module can't available"
            ElseIf frmSelect.colUsbAvailable.Count = 1 Then
                key3 = key.OpenSubKey(CStr(frmSelect.colUsbAvailable.Item(1)) & "\Device Parameters")
                strComActive = key3.GetValue("PortName").ToString
                key3.Close()
                strResult = strComActive
            Else
                If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                    strResult = frmSelect.portName
                Else
                    strResult = "Abort by User"
                End If
                frmSelect.Close()
            End If
            ' OpenUSBPort tells failure from success only by comparing against these exact
            ' strings, so any change to their text has to be made in both places.
            Return strResult
        Catch ex As Exception
            ' Any exception ends up here, for example GetSubKeyNames on a key that OpenSubKey
            ' returned as Nothing because it is missing.
            ShowTssl("Error can't scan CommPort : " & ex.Message)
            Return "Can't Open Port"
        Finally
            ' Runs after the Return statements too, so both registry keys are closed on every
            ' path.
            If key IsNot Nothing Then key.Close()
            If key2 IsNot Nothing Then key2.Close()
        End Try
    End Function

    ''' <summary>
    ''' Diplay and Change Disconnect to Connect
    ''' </summary>
    ''' <param name="bolStatus">True -> Connect</param>
    Public Sub DisplayConON(ByVal bolStatus As Boolean)
        If bolStatus Then
            ' The button text also serves as the connection state: tsbCon_Click branches on
            ' "Connect" and "Disconnect", so these strings must match that handler exactly.
            tsbCon.Text = "Disconnect"
            tsmiRead.Enabled = True
            tsmiWrite.Enabled = True
            tsbCon.Image = My.Resources.PngCon
            frmAbout1.lblProductver.Enabled = True
            frmAbout1.lblSerialNum.Enabled = True

            tsbWrite.Enabled = True
            tsbRead.Enabled = True
        ElseIf Not bolStatus Then
            tsbCon.Text = "Connect"
            tsmiRead.Enabled = False
            tsmiWrite.Enabled = False
            tsbCon.Image = My.Resources.PngDiscon
            frmAbout1.lblProductver.Enabled = False
            frmAbout1.lblSerialNum.Enabled = False
            ' Only the disconnected branch sets msp1 and tspTool back to enabled.
            msp1.Enabled = True
            tspTool.Enabled = True

            tsbWrite.Enabled = False
            tsbRead.Enabled = False
        End If
    End Sub
#End Region

#Region " Connection And Send Command "
#Region "Conection "
    '' Function Open Port 
    Private Function OpenUSBPort() As Boolean
        Dim strReadPort As String
        Dim strConfig As String

        Try
            strReadPort = ReadPort
            ' Any result other than the three failure strings is taken to be a port name such as
            ' "COM5".
            If strReadPort = "Module can't available" Or strReadPort = "Can't Open Port" Or strReadPort = "Abort by User" Then
                ShowTssl("Can't Open Port  (" & strReadPort & ")")
                Return False
            End If

            port.BaudRate = port.enmBaudRate._9600
            port.DataBit = port.enmDataLength._8_Bits
            port.Parity = port.enmParity.None
            port.StopBit = port.enmStopBit._1_Bits
            ' Drops the "COM" prefix, so "COM12" gives 12. A number above 255 or a text that is
            ' not a number makes Byte.Parse throw, and the outer Catch handles it.
            port.Comm = Byte.Parse(strReadPort.Substring(3))
            port.TypCon = port.enmTypCon.USB
            SerialPort1.PortName = strReadPort
            SerialPort1.BaudRate = 9600
            SerialPort1.DataBits = 8
            SerialPort1.Parity = System.IO.Ports.Parity.None
            SerialPort1.StopBits = System.IO.Ports.StopBits.One
            SerialPort1.RtsEnable = True
            Try
                SerialPort1.Open()
            Catch ex As Exception
                ShowTssl("Can't Open Port.")
                Return False
            End Try

            ' A 200 ms probe with RSN. A non-empty reply means the module answered. SendCommand
            ' returns "" on a timeout or an error, and the port is then closed so the next Connect
            ' can open it again.
            strConfig = SendCommand("RSN", -1, 200)

            If Not (strConfig = "") Then
                ShowTssl("Connect Module Successful.")
                Return True
            Else
                Try
                    If SerialPort1.IsOpen = True Then
                        SerialPort1.Close()
                    End If
                Catch ex As Exception
                    If SerialPort1.IsOpen = True Then
                        SerialPort1.Close()
                    End If
                End Try
                ShowTssl("Can't Connect Module.")
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("Error! Func OpenUSBPort : " & ex.Message, "Error! - " & ProgramName, MessageBoxButtons.OK)
            ShowTssl("Error! Function OpenPort." & ex.Message)
            Return False
        End Try
    End Function

    '' Sub Show TSSL and make Event Clear
    Public Sub ShowTssl(ByVal strDisplay As String)
        ' Switching the timer off and then on restarts its interval, so each message stays visible
        ' for a full tmrClr period after the latest call.
        tmrClr.Enabled = False '' off event clear
        ToolStripStatusLabel3.Text = strDisplay
        tmrClr.Enabled = True '' On event clear
    End Sub

    '' Event TSSL3 
    Private Sub tmrClr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrClr.Tick
        ' One-shot: the label is cleared once and the timer stops until ShowTssl runs again.
        ToolStripStatusLabel3.Text = ""
        tmrClr.Enabled = False
    End Sub


    '' Event Form Closing
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If SerialPort1.IsOpen = True Then SerialPort1.Close()
        Catch ex As Exception When Err.Number = 57
            Try
                If SerialPort1.IsOpen = True Then SerialPort1.Close()
            Catch ex2 As Exception
                ShowTssl("Error! Sub frmMain_FormClosing : " & ex2.Message)
            End Try
        Catch ex As Exception
            ShowTssl("Error! Sub frmMain_FormClosing : " & ex.Message)
        End Try
    End Sub

    '' Event Form Load
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ProgramName
        ToolStripStatusLabel3.Text = ""

        ' Before any connection, this shows the starting values of data in the controls.
        RefreshControl()
    End Sub

#End Region

#Region "Send Command "
    '' Function Send Command to Card
    '' Return "" -> Error or Time Out
    Public Function SendCommand(ByVal strOut As String, Optional ByVal intStation As Integer = -1, Optional ByVal intTmOut As Integer = -1) As String
        Dim strAllReceiveData As String
        Dim strReceiveData As String
        Dim strEndline As String

        strAllReceiveData = ""
        strReceiveData = ""
        strEndline = ""

        If SerialPort1.IsOpen = True Then
            strEndline = Chr(13)

            ' The frame is "#FF", then the command, then a carriage return. For example "RSN" is
            ' sent as "#FFRSN" followed by Chr(13).
            strOut = "#FF" & strOut

            Try
                ' Bytes already waiting are read off first, so leftovers from an earlier reply are
                ' not counted as part of this one.
                strReceiveData = If(SerialPort1.BytesToRead > 0, SerialPort1.ReadExisting, "")
                SerialPort1.Write(strOut & strEndline)

                If strOut.Length > 100 Then
                    strReceiveData = strOut.Substring(0, 100)
                Else
                    strReceiveData = strOut
                End If

                ToolStripStatusLabel3.Text = "Send(" & strReceiveData & ") => "

                ''  Start Timer Out 
                If intTmOut = -1 Then
                    Timer1.Interval = CInt(port.TMOut * 1000)
                    timeOutFlag = False
                    Timer1.Enabled = True
                ElseIf intTmOut = 0 Then
                    timeOutFlag = True
                    Timer1.Enabled = False
                Else
                    Timer1.Interval = intTmOut
                    timeOutFlag = False
                    Timer1.Enabled = True
                End If

                ' Timer1 is switched off while data is arriving and switched back on by an empty
                ' read, which restarts its interval. The timeout therefore measures silence since
                ' the last chunk, not the total time. The loop ends when the latest chunk ends
                ' with CR.
                Do Until timeOutFlag
                    strReceiveData = If(SerialPort1.BytesToRead > 0, SerialPort1.ReadExisting, "")
                    strAllReceiveData = strAllReceiveData & strReceiveData

                    If strReceiveData = "" Then
                        Timer1.Enabled = True
                    Else
                        Timer1.Enabled = False
                    End If

                    If strReceiveData.EndsWith(strEndline) Then Exit Do
                    ' Pumps window messages so that Timer1_Tick can set timeOutFlag. Other UI
                    ' events can also run during the wait.
                    Application.DoEvents()
                Loop

                Timer1.Enabled = False

                If timeOutFlag And intTmOut <> 0 Then
                    Err.Raise(5000, , "TimeOut")
                Else
                    ' The reply is the text after the first ">", with the last character, the CR,
                    ' removed. For example "...>OK" followed by CR gives "OK". A reply with no ">"
                    ' raises 5001.
                    If Not strAllReceiveData.IndexOf(">", 0) = -1 Then
                        strReceiveData = strAllReceiveData.Substring(strAllReceiveData.IndexOf(">", 0) + 1)
                        strReceiveData = strReceiveData.Substring(0, strReceiveData.Length - 1)
                        If strAllReceiveData.Length < 100 Then
                            ToolStripStatusLabel3.Text = ToolStripStatusLabel3.Text & "Recieve(" & strAllReceiveData & ") "
                        Else
                            ToolStripStatusLabel3.Text = ToolStripStatusLabel3.Text & "Recieve(" & strAllReceiveData.Substring(0, 100) & "...) "
                        End If
                    Else
                        Err.Raise(5001, , "Data Incorrect" & " (" & strAllReceiveData & ")")
                    End If
                End If
            Catch ex As Exception When Err.Number = 57
                ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
                Return ""
            Catch ex As Exception
                ' 5000 and 5001 are the codes raised above. Every failure path returns "", which
                ' callers read as an error: WriteModule expects "OK" and Byte.Parse throws on "".
                If Err.Number = 5000 Or Err.Number = 5001 Then
                    ShowTssl("SendCommand : " & ex.Message)
                    Return ""
                Else
                    ShowTssl("Error! SendCommand : " & ex.Message)
                    Return ""
                End If
            End Try
        Else
            ' When the port is closed, strReceiveData is still "", so the caller gets "".
            ShowTssl("Device port not open")
        End If

        Return strReceiveData
    End Function


    '' Event Timeout
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Only sets the flag. SendCommand notices it on the next pass of its loop.
        timeOutFlag = True
    End Sub

#End Region

#End Region

#Region " Event Button "

    Private Function SaveFrmControl() As Boolean
        Try
            ' CType rounds the Decimal and throws if the result is outside 0–255. A SelectedIndex
            ' of -1, meaning no selection, also throws, and the method then returns False.
            data.AoBurn = CType(nudAo1Burn.Value, Byte)
            data.DoBurn = CType(cmbDo1Burn.SelectedIndex, Byte)

            Return True
        Catch ex As Exception
            ShowTssl("Error! func SaveFrmControl : " & ex.Message)
            Return False
        End Try
    End Function

    '' Event Help - > About
    Private Sub tsmiAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAbout.Click
        frmAbout1.ShowDialog()
        ShowTssl("")
    End Sub

    ''FUNCTION READ MODULE
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRead.Click, tsmiRead.Click
        Me.Cursor = Cursors.WaitCursor
        PnlBase.Enabled = False
        Try
            ' The Return statements inside Try still run the Finally block below.
            If ReadModuleConfig() Then
                ShowTssl("Successfully. Load Config Module.")
                Return
            Else
                ShowTssl("Not Successfully. Load Config Module")
                Return
            End If
        Catch ex As Exception
            ShowTssl("Error! Func ReadModuleToolStripMenuItem_Click : " & ex.Message)
        Finally
            ' RefreshControl runs even after a failed read, so a value read before the failure is
            ' shown. A value it can't show is reported, and the panel and cursor still come back.
            Try
                RefreshControl()
            Catch ex As Exception
                ShowTssl("Error! Func ReadModuleToolStripMenuItem_Click : " & ex.Message)
            End Try
            PnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Function ReadModuleConfig() As Boolean
        Try
            ' AO is read before DO. If the DO reply is "" or not numeric, Byte.Parse throws after
            ' AoBurn has already been updated, so data can hold a new AO value with an old DO
            ' value.
            data.AoBurn = Byte.Parse(SendCommand("RREGHOLDAO"))
            data.DoBurn = Byte.Parse(SendCommand("RREGHOLDDO"))

            Return True
        Catch ex As Exception
            ShowTssl("Error! func ReadModuleConfig : " & ex.Message)
            Return False
        End Try
    End Function

    Private Function WriteModule() As Boolean
        Dim strResult As String
        Try
            '' AO BURNOUT
            strResult = ""
            ' Each step must get exactly "OK". The first reply that differs stops the sequence, so
            ' later writes and SVCR are not sent.
            strResult = SendCommand("WREGHOLDAO=" & data.AoBurn.ToString)

            If Not strResult = "OK" Then
                Return False
            End If

            '' DO BURNOUT
            strResult = ""
            strResult = SendCommand("WREGHOLDDO=" & data.DoBurn.ToString)

            If Not strResult = "OK" Then
                Return False
            End If

            '' SAVE & CONFIRM
            strResult = ""
            ' SVCR is sent last, only after both register writes have been acknowledged.
            strResult = SendCommand("SVCR")

            If Not strResult = "OK" Then
                Return False
            End If

            Return True
        Catch ex As Exception
            ShowTssl("Error! func WriteModule : " & ex.Message)
            Return False
        End Try
    End Function
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWrite.Click, tsmiWrite.Click


        Dim frmQuestion1 As New frmQuestion
        Dim intRes As DialogResult

        intRes = frmQuestion1.ShowDialog()
        ' Only Cancel stops here, before data or the module is touched. Every other dialog result
        ' goes on.
        If intRes = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        PnlBase.Enabled = False

        Try
            '' Save Form Control then Write Module
            If SaveFrmControl() AndAlso WriteModule() Then
                MessageBox.Show("Successfully. Write Module.", "Write Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ShowTssl("Successfully. Write Module.")
                Return
            Else
                MessageBox.Show("Not Successfully. Write Module. Please Try Again.", "Write Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ShowTssl("Not Successfully. Write Module. Please Try Again.")
                Return
            End If
        Catch ex As Exception
            ShowTssl("Error! - Sub btnWrite_Click : " & Err.Description)
            Exit Sub
        Finally
            PnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub RefreshControl()
        ''OP
        nudAo1Burn.Value = data.AoBurn
        cmbDo1Burn.SelectedIndex = data.DoBurn
    End Sub

    Private Sub tsbCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCon.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            PnlBase.Enabled = False

            ' Branches on the text that DisplayConON sets.
            If tsbCon.Text = "Connect" Then
                If OpenUSBPort() Then
                    ' The result of the read is not checked. RefreshControl shows whatever data
                    ' holds, including values from before.
                    ReadModuleConfig()
                    RefreshControl()
                    DisplayConON(True)
                    Exit Sub
                Else
                    Exit Sub
                End If

            ElseIf tsbCon.Text = "Disconnect" Then
                Try
                    If SerialPort1.IsOpen = True Then SerialPort1.Close()
                Catch ex As Exception When Err.Number = 57
                    SerialPort1.Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error! Port Close - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' The UI is switched to the disconnected state even if closing the port
                    ' failed.
                    DisplayConON(False)
                End Try
            End If

        Catch ex As Exception
            ' Any error on the connect or disconnect path closes the port if it is open, resets
            ' the UI to disconnected and reports the original error.
            Try
                If SerialPort1.IsOpen = True Then SerialPort1.Close()
            Catch ex2 As Exception When Err.Number = 57
                SerialPort1.Close()
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message, "Error! Port Close - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                DisplayConON(False)
                MessageBox.Show(ex.Message, "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ShowTssl("Error! Sub tsbCon_Click : " & ex.Message)
            End Try
        Finally
            PnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExit.Click
        ' The closing handler is called directly, with Nothing as its arguments, so the port is
        ' closed before End stops the process.
        Call frmMain_FormClosing(Nothing, Nothing)
        End
    End Sub

#Region " Help "

    Private Sub tsmiViewHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewHelp.Click
        Try
            Dim PR As New Process
            PR.StartInfo.FileName = GetAppPath() & "\Help\" & InitialFileHelp
            ' Mono's Process.Start cannot open a document: there it goes to xdg-open by name, with a
            ' plain path.
            Dim strHelp As String = PR.StartInfo.FileName.Replace("\", "/")
            ' The path is switched to xdg-open only when the Mono runtime type is present and the
            ' file exists. Otherwise the help file path is started directly, and a failure shows
            ' the error box.
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso IO.File.Exists(strHelp) Then
                PR.StartInfo.FileName = "xdg-open"
                PR.StartInfo.Arguments = """" & strHelp & """"
            End If
            PR.Start()
        Catch ex As Exception
            MessageBox.Show("Can't open Help File.", ProgramName & " - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region

End Class
