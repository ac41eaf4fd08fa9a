' What sets the first version of the upgrade utility apart, for the shared UpgradeTests.
Public Module Version
    Public Const CRC_START As Integer = 0
    ' calcCRC over "123456789": CRC-16/ARC.
    Public Const CHECK_CRC As Integer = &HBB3D
    ' The product and the new version come from the file name.
    Public Const IMAGE_NAME As String = "L7101_02.img"
    ' What Form1 stores in My.Settings on closing.
    Public ReadOnly REMEMBERED As New Dictionary(Of String, String) From {{"PortTextBox", "COM7"}}
    ' A blank instrument runs no firmware to answer.
    Public ReadOnly SILENT_FIRMWARE As String() = {"--blank"}

    Public Sub PrepareSilentFirmware(ByVal form As Form)
    End Sub
End Module
