' Drives the real Form1 on the driver stand-in in stubs/, reading what the boards did from its log.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Both temp files start empty, and each test gets its own pair because xUnit builds a new
    ''' instance per test.
    ''' </summary>
    Private ReadOnly devicesFile As String = Path.GetTempFileName()
    Private ReadOnly logFile As String = Path.GetTempFileName()
    Private form As Form1

    Public Sub New()
        ' Set before Start builds Form1, so the driver sees these paths from the form's first
        ' listing on.
        Environment.SetEnvironmentVariable("FTD2XX_DEVICES", devicesFile)
        Environment.SetEnvironmentVariable("FTD2XX_LOG", logFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the form also closes its open board, as the last test checks.
        If form IsNot Nothing Then form.Close()
        File.Delete(devicesFile)
        File.Delete(logFile)
    End Sub

    Private Sub Start(ParamArray serials() As String)
        ' Holds one serial per line, written before Form1 exists so its start-up listing finds
        ' them.
        File.WriteAllLines(devicesFile, serials)
        form = New Form1()
        form.Show()
    End Sub

    Private Sub Click(ByVal name As String)
        ' Form.Controls(name) searches only the form's top-level controls, so a nested control
        ' would come back as Nothing here.
        CType(form.Controls(name), Button).PerformClick()
    End Sub

    Private Function Devices() As ComboBox
        Return CType(form.Controls("lstDevices"), ComboBox)
    End Function

    Private Function Log() As String()
        Return File.ReadAllLines(logFile)
    End Function

    ' The board's pins after each write, from the stand-in's log.
    Private Function Pins() As String
        ' A log line "RELAY2 pins 6" gives "6", and an empty log gives "".
        Return String.Join(" ", Log().Where(Function(line) line.Contains(" pins ")).Select(Function(line) line.Split(" "c).Last()))
    End Function

    ' Plays a pattern with the given cycles at the shortest delay, and answers the pins it wrote.
    Private Function Play(ByVal button As String, ByVal cycles As String) As String
        form.Controls("txtDelay").Text = "100"
        form.Controls("txtCycles").Text = cycles
        ' Emptying the log means Pins sees only this pattern's writes.
        File.WriteAllText(logFile, "")
        Click(button)
        Return Pins()
    End Function

    <Fact>
    Public Sub StartListsTheBoardsAndOpensASingleOneInBitBangMode()
        Start("RELAY1")
        Assert.Equal({"", "RELAY1"}, Devices().Items.Cast(Of String)())
        Assert.Equal(1, Devices().SelectedIndex)
        Assert.Equal({"RELAY1 open", "RELAY1 bitmode mask 255 mode 1"}, Log())
    End Sub

    <Fact>
    Public Sub RefreshListsABoardAddedSinceAndReopensTheOneLeft()
        Start("RELAY1")
        File.WriteAllLines(devicesFile, {"RELAY1", "RELAY2"})
        Click("cmdRefresh")
        Assert.Equal({"", "RELAY1", "RELAY2"}, Devices().Items.Cast(Of String)())
        Devices().SelectedIndex = 2
        Click("cmdOn_Relay_1")
        File.WriteAllLines(devicesFile, {"RELAY1"})
        Click("cmdRefresh")
        Click("cmdOn_Relay_2")
        ' After the second refresh only RELAY1 remains and it is reopened, so relay 2 writes 2
        ' rather than 3: the bit set on RELAY2 is not carried over.
        Assert.Equal({"RELAY1 open", "RELAY1 bitmode mask 255 mode 1", "RELAY1 close", "RELAY2 open", "RELAY2 bitmode mask 255 mode 1", "RELAY2 pins 1",
                      "RELAY2 close", "RELAY1 open", "RELAY1 bitmode mask 255 mode 1", "RELAY1 pins 2"}, Log())
    End Sub

    <Fact>
    Public Sub ChoosingABoardClosesTheOpenOneAndTheBlankEntryLeavesNone()
        Start("RELAY1", "RELAY2")
        Devices().SelectedIndex = 1
        Devices().SelectedIndex = 2
        ' Index 0 is the blank entry, so the board is closed and none is opened.
        Devices().SelectedIndex = 0
        Click("cmdOn_Relay_1")
        Assert.Equal("No device selected", form.Controls("lblStatus").Text)
        Assert.Equal({"RELAY1 open", "RELAY1 bitmode mask 255 mode 1", "RELAY1 close",
                      "RELAY2 open", "RELAY2 bitmode mask 255 mode 1", "RELAY2 close"}, Log())
        ' With no board open, a pattern writes nothing, so Pins returns "".
        Assert.Equal("", Play("cmdShift1", "1"))
        Assert.Equal("No device selected", form.Controls("lblStatus").Text)
    End Sub

    <Fact>
    Public Sub EachRelaySetsOrClearsItsOwnBitAndKeepsTheOthers()
        Start("RELAY1")
        For Each button In {"cmdOn_Relay_1", "cmdOn_Relay_3", "cmdOff_Relay_1", "cmdOn_Relay_2", "cmdOn_Relay_4", "cmdOff_Relay_2", "cmdOff_Relay_3", "cmdOff_Relay_4"}
            Click(button)
        Next
        ' Relay n owns bit 2^(n-1): 1, then 1+4=5, 5-1=4, 4+2=6, 6+8=14, 14-2=12, 12-4=8, 8-8=0.
        Assert.Equal("1 5 4 6 14 12 8 0", Pins())
    End Sub

    <Fact>
    Public Sub PatternsWriteTheirSequencesAndLeaveEveryRelayOff()
        Start("RELAY1")
        ' Text that is not a number plays one cycle, and each pattern opens and ends with a 0
        ' write.
        Assert.Equal("0 1 2 4 8 0", Play("cmdShift1", "not a number"))
        ' Zero cycles leave only the opening and closing 0.
        Assert.Equal("0 0", Play("cmdShift1", "0"))
        Assert.Equal("0 " & String.Join(" ", Enumerable.Range(0, 16)) & " 0", Play("cmdBinaryCounter", "1"))
        ' Each cycle runs 1 up to 8 and back down to 1, and the 1 where the two cycles meet is
        ' written once.
        Assert.Equal("0 1 2 4 8 4 2 1 2 4 8 4 2 1 0", Play("cmdKnightRider", "2"))
        ' Shift 4 fills from empty even when a relay was on before.
        Click("cmdOn_Relay_4")
        ' Relay 4 had left pins at 8, yet the opening 0 clears them, so the fill climbs 1, 3, 7,
        ' 15 from empty.
        Assert.Equal("0 1 3 7 15 14 12 8 0 0", Play("cmdShift4", "1"))
    End Sub

    <Fact>
    Public Sub ClosingTheWindowClosesTheOpenBoard()
        Start("RELAY1")
        form.Close()
        ' Closing the window ends the log with a close of the open board.
        Assert.Equal("RELAY1 close", Log().Last())
    End Sub
End Class
