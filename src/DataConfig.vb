''' <summary>
''' Settings of the module
''' </summary>
Public Class DataConfig
    '' Text in the module's USB device ID
    Public Model As String = "RAIO20"
    '' Ao Burnout (% of Output)
    Public AoBurn As Byte = 100
    '' Do Burnout (0 = OFF, 1 = ON)
    Public DoBurn As Byte = 0
End Class
