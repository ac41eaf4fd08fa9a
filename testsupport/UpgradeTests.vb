' Tests shared by the two versions of the firmware upgrade utility (001 and 003), run through Form1
' as the program joins it, with the instrument stand-in on COM5; Version.vb in each test project
' says what sets that version apart.
Imports System.Text

''' <summary>
''' An xUnit test class, so each test gets its own instance: the constructor makes a fresh temp
''' folder and clears the shared dialog state, and Dispose closes any form the test left open,
''' reloads the settings and deletes the folder.
''' </summary>
Public Class UpgradeTests
    Implements IDisposable

    ''' <summary>
    ''' A random name under the temp path, so tests never share image or flash files; Dispose
    ''' removes it with everything in it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Connect passes this path to the instrument with --flash, so the 64 KiB image lands here once
    ''' the line closes.
    ''' </summary>
    Private ReadOnly flashFile As String
    ''' <summary>
    ''' Set by the tests that start the program; Dispose closes it only when it is not Nothing.
    ''' </summary>
    Private form As Form

    ' Three blocks: 251 bytes (an odd last chunk), 600 bytes (three chunks) and the vectors.
    Private Shared ReadOnly blocks As New Dictionary(Of Integer, Byte()) From {
        {&H1100, Pattern(251, 7)}, {&H2000, Pattern(600, 3)}, {&HFFE0, Pattern(32, 11)}}

    Public Sub New()
        Directory.CreateDirectory(folder)
        flashFile = Path.Combine(folder, "flash.bin")
        ' Dialogs keeps Shared queues and messages that outlive a test, so clearing them here
        ' leaves Dialogs.Messages holding only this test's boxes.
        Dialogs.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then Ui.Run(Sub() form.Close())
        ' Closing stored the port (and product) in My.Settings; the next test starts from the saved ones.
        Settings().Reload()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Reaches My.MySettings.Default by reflection through the program's assembly, found from
    ''' Form1's type.
    ''' </summary>
    Public Shared Function Settings() As Configuration.ApplicationSettingsBase
        Dim type As Type = GetType(Form1).Assembly.GetType("LDCM_4371_Reprogram.My.MySettings")
        Return CType(type.GetProperty("Default").GetValue(Nothing, Nothing), Configuration.ApplicationSettingsBase)
    End Function

    ''' <summary>
    ''' Byte i is (i * seed + 1) And &amp;HFF; with seed 7 that is 1, 8, 15, and so on, with index
    ''' 37 giving 260 And &amp;HFF = 4.
    ''' </summary>
    Private Shared Function Pattern(ByVal count As Integer, ByVal seed As Integer) As Byte()
        Return Enumerable.Range(0, count).Select(Function(index) CByte((index * seed + 1) And &HFF)).ToArray()
    End Function

    ''' <summary>
    ''' An image file as PROTOCOL.md section 3 describes it: its CRC runs over the first (text
    ''' length) bytes of the UTF-16 form of every line before "q", joined, and "q".
    ''' </summary>
    Public Shared Function ImageLines(ByVal image As Dictionary(Of Integer, Byte()), Optional ByVal crcOffset As Integer = 0) As List(Of String)
        ' Each block becomes an "@" line with a four-digit hex address, then lines of up to 16
        ' two-digit hex bytes; the 251-byte block gives 15 full lines and one of 11 bytes.
        Dim lines As New List(Of String)
        For Each block As KeyValuePair(Of Integer, Byte()) In image
            lines.Add("@" & block.Key.ToString("X4"))
            For start As Integer = 0 To block.Value.Length - 1 Step 16
                lines.Add(String.Join(" ", block.Value.Skip(start).Take(16).Select(Function(b) b.ToString("X2"))))
            Next
        Next
        Dim text As String = String.Concat(lines) & "q"
        ' The byte array is twice as long as the text, but only text.Length bytes are counted, so
        ' "@1100" contributes "@", 0, "1", 0, "1"; crcOffset is added afterwards to spoil the CRC
        ' on purpose.
        Dim crc As Integer = Instrument.Crc16(Encoding.Unicode.GetBytes(text), text.Length, Version.CRC_START) + crcOffset
        ' The CRC is written low byte first; the masks keep both bytes in range even when
        ' crcOffset pushes the sum past &HFFFF.
        lines.Add(String.Format("q {0:X2} {1:X2}", crc And &HFF, (crc >> 8) And &HFF))
        Return lines
    End Function

    ''' <summary>
    ''' Under the default name this is the file the program reports back in FileNameTextBox.
    ''' </summary>
    Private Function WriteImage(ByVal lines As IEnumerable(Of String), Optional ByVal name As String = Version.IMAGE_NAME) As String
        Dim file As String = Path.Combine(folder, name)
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    Private Function Shown(ByVal control As String) As String
        Return Ui.Run(Function() CStr(Member(form, control).Text))
    End Function

    ''' <summary>Starts the utility and presses Connect, answering the file dialog with the image.</summary>
    Private Sub Connect(ByVal image As String, ByVal options() As String, Optional ByVal prepare As Action(Of Form) = Nothing)
        ' Leaving the Using closes the line and waits for the instrument to end, so the flash file
        ' is complete before any assertion reads it.
        Using New AttachedInstrument("COM5", options.Concat({"--flash", flashFile}).ToArray())
            form = Ui.StartProgram(GetType(Form1).Assembly)
            If prepare IsNot Nothing Then Ui.Run(Sub() prepare(form))
            ' Queued before the click, so the dialog timer answers the program's file dialog with
            ' this image.
            Dialogs.OpenFile(image)
            ' The click runs the whole connect and programming on the UI thread, hence the
            ' 300-second limit.
            Ui.Run(Sub() Member(form, "ConnectButton").PerformClick(), 300)
        End Using
    End Sub

    Private Sub AssertFlashHolds(ByVal image As Dictionary(Of Integer, Byte()))
        Dim flash() As Byte = IO.File.ReadAllBytes(flashFile)
        For Each block As KeyValuePair(Of Integer, Byte()) In image
            Assert.Equal(block.Value, flash.Skip(block.Key).Take(block.Value.Length).ToArray())
        Next
    End Sub

    <Fact>
    Public Sub ConnectReprogramsTheInstrumentChunkByChunk()
        Connect(WriteImage(ImageLines(blocks)), {})

        Assert.Equal("--- Programming Complete ----", Shown("ResponseTextBox"))
        Assert.Equal(Version.IMAGE_NAME, Shown("FileNameTextBox"))
        Assert.Equal("LDCM-4371 Laser Diode Controller Mount", Shown("InstrumentTypeTextBox"))
        Assert.Equal({"01", "02", "01", "00"}, {Shown("newMajorVTextBox"), Shown("newMinorVTextBox"), Shown("oldMajorVTextBox"), Shown("oldMinorVTextBox")})
        Assert.Equal("1.60", Shown("BSLVTextBox"))
        Assert.Equal("1", Shown("AttemptTextBox"))
        ' One step to start, then 2 + 3 + 1 chunks.
        Dim progress As ProgressBar = Ui.Run(Function() CType(Member(form, "ReprogramProgressBar"), ProgressBar))
        Assert.Equal({7, 7}, Ui.Run(Function() {progress.Value, progress.Maximum}))
        AssertFlashHolds(blocks)
    End Sub

    <Fact>
    Public Sub SilentFirmwareLeadsToMassEraseAndTheBlankPassword()
        Connect(WriteImage(ImageLines(blocks)), Version.SILENT_FIRMWARE, AddressOf Version.PrepareSilentFirmware)

        Assert.Equal("--- Programming Complete ----", Shown("ResponseTextBox"))
        Assert.Equal({"N/A", "N/A"}, {Shown("oldMajorVTextBox"), Shown("oldMinorVTextBox")})
        Assert.Equal("1", Shown("AttemptTextBox"))
        AssertFlashHolds(blocks)
    End Sub

    <Fact>
    Public Sub ImageWithAWrongCrcIsRefusedAndNothingIsWritten()
        ' An offset of 1 makes the "q" line one more than the CRC the program computes.
        Connect(WriteImage(ImageLines(blocks, 1)), {})

        ' The program shows the CRC it computed, which is the right one.
        Dim crc As String = ImageLines(blocks).Last()
        ' Hex writes a byte without a leading zero (&H0A shows as "A"), so the expected text is
        ' rebuilt from the two-digit pairs at positions 2 and 5 of "q LL HH".
        Assert.Equal({"CRC Values : Byte(0) = " & Hex(Convert.ToByte(crc.Substring(2, 2), 16)) &
                      " Byte(1) = " & Hex(Convert.ToByte(crc.Substring(5, 2), 16))}, Dialogs.Messages)
        Assert.Equal("", Shown("ResponseTextBox"))
        ' The byte where the first block would go still holds &HFF.
        Assert.Equal(&HFF, IO.File.ReadAllBytes(flashFile)(&H1100))
    End Sub

    <Fact>
    Public Sub ImageThatBreaksTheRunIsReportedAndThePortFreed()
        ' Data before the first address line has no block to go into.
        Connect(WriteImage(ImageLines(blocks).Skip(1)), {})
        ' Single also proves that exactly one message box appeared.
        Assert.StartsWith("Can't Open Port : COM5", Dialogs.Messages.Single())
        Assert.False(Ui.Run(Function() CType(Member(form, "mySerialPort"), IO.Ports.SerialPort).IsOpen))
        Assert.True(Ui.Run(Function() CBool(Member(form, "ConnectButton").Enabled)))
    End Sub

    <Fact>
    Public Sub FiveFailedAttemptsAreReported()
        ' The boot-strap loader writes nothing below &H1000.
        Connect(WriteImage(ImageLines(New Dictionary(Of Integer, Byte()) From {{&H800, Pattern(32, 5)}})), {})
        Assert.Equal("Error - Programming Failed", Dialogs.Messages.Last())
    End Sub

    <Fact>
    Public Sub PortNameMustBeComFollowedByANumber()
        form = Ui.StartProgram(GetType(Form1).Assembly)
        ' "PORT5" fails the prefix check, while "COM" and "COMX" fail the number check.
        For Each name As String In {"PORT5", "COM", "COMX"}
            Ui.Run(Sub()
                       Member(form, "PortTextBox").Text = name
                       Member(form, "ConnectButton").PerformClick()
                   End Sub)
        Next
        Assert.Equal({"Invalid Port Name : Must start with COM",
                      "Invalid Port Name : COM must be followed by a valid number",
                      "Invalid Port Name : COM must be followed by a valid number"}, Dialogs.Messages)
        ' Dispose closes the form, which saves the port, so the next test starts from COM5 again.
        Ui.Run(Sub() Member(form, "PortTextBox").Text = "COM5")
    End Sub

    <Fact>
    Public Sub InstructionsOpenTheGuideFromTheWorkingDirectory()
        ' The current directory belongs to the whole process, so the Finally below restores it
        ' even if a step throws.
        Dim started As String = Environment.CurrentDirectory
        Try
            ' The temp folder holds no guide; the program's own folder is where the guide ships.
            For Each directory As String In {folder, Path.GetDirectoryName(GetType(Form1).Assembly.Location)}
                Environment.CurrentDirectory = directory
                form = Ui.StartProgram(GetType(Form1).Assembly)
                Ui.Run(Sub() CType(Member(form, "InstructionsToolStripMenuItem"), ToolStripMenuItem).PerformClick())
                Ui.Run(Sub() form.Close())
            Next
        Finally
            Environment.CurrentDirectory = started
        End Try
        ' Both forms are already closed, so Dispose must not close one again.
        form = Nothing
        ' The guide ships beside the program; there the desktop's viewer opens it, or the program
        ' says none was found.
        Assert.Equal("Read Instructions : Instructions Not Found", Dialogs.Messages.First())
        Assert.DoesNotContain("Read Instructions : Instructions Not Found", Dialogs.Messages.Skip(1))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsAssemblyInformation()
        form = Ui.StartProgram(GetType(Form1).Assembly)
        Ui.Run(Sub() CType(Member(form, "AboutToolStripMenuItem"), ToolStripMenuItem).PerformClick())
        ' The About box is found by its Name among the forms that are open.
        Dim about As Form = Ui.Run(Function() Application.OpenForms.Cast(Of Form)().First(Function(open) open.Name = "AboutBox"))
        Assert.Equal("Version " & GetType(Form1).Assembly.GetName().Version.ToString(), Ui.Run(Function() CStr(Member(about, "LabelVersion").Text)))
        Ui.Run(Sub() CType(Member(about, "OKButton"), Button).PerformClick())
        Assert.False(Ui.Run(Function() about.Visible))
    End Sub

    <Fact>
    Public Sub SettingsAreRememberedForTheNextStart()
        Dim program As Reflection.Assembly = GetType(Form1).Assembly
        form = Ui.StartProgram(program)
        Ui.Run(Sub()
                   For Each remembered As KeyValuePair(Of String, String) In Version.REMEMBERED
                       Member(form, remembered.Key).Text = remembered.Value
                   Next
                   form.Close()
               End Sub)
        form = Ui.StartProgram(program)
        Assert.Equal(Version.REMEMBERED.Values, Ui.Run(Function() Version.REMEMBERED.Keys.Select(Function(name) CStr(Member(form, name).Text)).ToArray()))
        ' They reach the disk when the program ends.
        Dim application As Object = Activator.CreateInstance(program.GetTypes().First(Function(type) type.Name = "MyApplication"), True)
        Assert.True(CBool(Member(application, "SaveMySettingsOnExit")))
    End Sub

    <Fact>
    Public Sub ValidationAcceptsAGoodImageAndRefusesBrokenOnes()
        form = Ui.StartProgram(GetType(Form1).Assembly)
        Dim good As List(Of String) = ImageLines(blocks)
        ' validateFile leaves a refused file open (the run's end closes it), so each image gets a
        ' file of its own.
        Dim validate = Function(lines As IEnumerable(Of String))
                           Return Ui.Run(Function()
                                             ' Each image gets its own StreamReader in pgmFile;
                                             ' CStr turns validateFile's result into "True" or
                                             ' "False".
                                             SetMember(form, "pgmFile", New StreamReader(WriteImage(lines, Path.GetRandomFileName())))
                                             Return {CStr(CallMember(form, "validateFile")), CStr(Member(form, "ResponseTextBox").Text)}
                                         End Function)
                       End Function

        Assert.Equal({"True", ""}, validate(good))
        Assert.Equal({"False", "Corrupted File Detected (CRC Mismatch)"}, validate(ImageLines(blocks, &H100)))
        ' An address of three hex digits instead of four.
        Assert.Equal({"False", "Invalid File Format Detected (Address Size)"}, validate({"@110"}.Concat(good.Skip(1))))
        ' A blank line is inserted after the third line of the image.
        Assert.Equal({"False", "Invalid File Format Detected (Zero Read)"}, validate(good.Take(3).Concat({""}).Concat(good.Skip(3))))
        ' Data before the first address line has no block to go into.
        Assert.Throws(Of IndexOutOfRangeException)(Function() validate(good.Skip(1)))
    End Sub

    <Fact>
    Public Sub ChunkCountSetsTheProgressMaximum()
        form = Ui.StartProgram(GetType(Form1).Assembly)
        Dim image As New Dictionary(Of Integer, Byte()) From {{&H1100, Pattern(251, 1)}, {&H2000, Pattern(501, 1)}, {&H3000, Pattern(250, 1)}}
        Dim maximum As Integer = Ui.Run(Function()
                                            SetMember(form, "pgmFile", New StreamReader(WriteImage(ImageLines(image))))
                                            CallMember(form, "validateFile")
                                            ' calcTotalBuffers runs after validateFile, on the
                                            ' same open file.
                                            CallMember(form, "calcTotalBuffers")
                                            Return CType(Member(form, "ReprogramProgressBar"), ProgressBar).Maximum
                                        End Function)
        ' 251 bytes giving 2 chunks, 501 giving 3 and 250 giving 1 pins the chunk size at 250
        ' bytes, plus the one starting step.
        Assert.Equal(1 + 2 + 3 + 1, maximum)
    End Sub

    <Fact>
    Public Sub FirmwareCrcAndLoaderChecksumMatchTheirReferences()
        form = Ui.StartProgram(GetType(Form1).Assembly)
        ' The nine ASCII digits are the usual check input for CRC catalogues; the two result bytes
        ' are joined low byte first.
        Dim crc() As Byte = Ui.Run(Function() CType(CallMember(form, "calcCRC", Encoding.ASCII.GetBytes("123456789"), 9), Byte()))
        Assert.Equal(Version.CHECK_CRC, crc(0) Or (CInt(crc(1)) << 8))
        Dim header() As Byte = {&H80, &H18, 4, 4, 0, 0, 0, 0, 0, 0}
        ' Count 8 leaves out the two zero checksum bytes: the even bytes &H80, 4, 0, 0 XOR to
        ' &H84, the odd bytes &H18, 4, 0, 0 to &H1C, and &H1C84 Xor &HFFFF = &HE37B.
        Assert.Equal(CUShort(&HE37B), Ui.Run(Function() CUShort(CallMember(form, "calcBSLChkSum", header, 8))))
    End Sub

End Class
