''' <summary>
''' Settings of the serial connection to the module
''' </summary>
Public Class PortConfig
    Public Enum enmBaudRate
        _9600 = 9600
    End Enum

    Public Enum enmDataLength
        _8_Bits = 8
    End Enum

    Public Enum enmParity
        None = 0
    End Enum

    Public Enum enmStopBit
        _1_Bits = 1
    End Enum

    Public Enum enmTypCon
        USB = 0
    End Enum

    ''' <summary>
    ''' Where Windows keeps the module's USB devices
    ''' </summary>
    Public Class UsbConfig
        '' HKLM key : one subkey per device instance ID, each with "Device Parameters\PortName"
        Public key1 As String = "SYSTEM\CurrentControlSet\Enum\USB\VID_04D8&PID_000A"
    End Class

    Public UsbCfg As New UsbConfig
    Public BaudRate As enmBaudRate
    Public DataBit As enmDataLength
    Public Parity As enmParity
    Public StopBit As enmStopBit
    Public TypCon As enmTypCon
    Public Comm As Byte
    '' Time out of SendCommand (second)
    Public TMOut As Double = 1
End Class
