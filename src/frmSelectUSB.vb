'' Select one of several connected modules : OK -> portName (COMx), Cancel -> abort
Public Class frmSelectUSB

    Public colUsbAvailable As New Collection   '' Device IDs of the connected modules
    Public portName As String

    Private Sub frmSelectUSB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strID As String

        lstUsb.Items.Clear()
        For Each strID In colUsbAvailable
            lstUsb.Items.Add(strID)
        Next
        If lstUsb.Items.Count > 0 Then lstUsb.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim key As Microsoft.Win32.RegistryKey

        If lstUsb.SelectedIndex = -1 Then Exit Sub

        '' Port of the selected module, read as frmMain.ReadPort reads it
        key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(New PortConfig().UsbCfg.key1 & "\" & CStr(lstUsb.SelectedItem) & "\Device Parameters")
        portName = key.GetValue("PortName").ToString
        key.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
