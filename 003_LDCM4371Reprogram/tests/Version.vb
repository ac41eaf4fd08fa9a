' What sets the later version of the upgrade utility apart, for the shared UpgradeTests.
Public Module Version
    Public Const CRC_START As Integer = &HFFFF
    ' calcCRC over "123456789": CRC-16/MODBUS.
    Public Const CHECK_CRC As Integer = &H4B37
    ' The product comes from the combo box, the new version from the file name.
    Public Const IMAGE_NAME As String = "abc01_02.txt"
    ' What Form1 stores in My.Settings on closing.
    Public ReadOnly REMEMBERED As New Dictionary(Of String, String) From {{"PortTextBox", "COM7"}, {"ProductComboBox", "LDCM-4381"}}
    ' The instrument's firmware does not answer the LDS-7200's queries.
    Public ReadOnly SILENT_FIRMWARE As String() = {}

    Public Sub PrepareSilentFirmware(ByVal form As Form)
        Member(form, "ProductComboBox").SelectedIndex = 2
    End Sub
End Module
