' Drives the real Form1 on the driver stand-in in stubs/, reading what the boards did from its log.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly devicesFile As String = Path.GetTempFileName()
    Private ReadOnly logFile As String = Path.GetTempFileName()
    Private form As Form1

    Public Sub New()
        Environment.SetEnvironmentVariable("FTD2XX_DEVICES", devicesFile)
        Environment.SetEnvironmentVariable("FTD2XX_LOG", logFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then form.Dispose()
        File.Delete(devicesFile)
        File.Delete(logFile)
    End Sub

    Private Sub Start(ParamArray serials() As String)
        File.WriteAllLines(devicesFile, serials)
        form = New Form1()
        form.Show()
    End Sub

    Private Sub Click(ByVal name As String)
        CType(form.Controls(name), Button).PerformClick()
    End Sub

    Private Function Devices() As ComboBox
        Return CType(form.Controls("lstDevices"), ComboBox)
    End Function

    Private Function Log() As String()
        Return File.ReadAllLines(logFile)
    End Function

    <Fact>
    Public Sub StartListsTheBoardsAndOpensASingleOneInBitBangMode()
        Start("RELAY1")
        Assert.Equal({"", "RELAY1"}, Devices().Items.Cast(Of String)())
        Assert.Equal(1, Devices().SelectedIndex)
        Assert.Equal({"RELAY1 open", "RELAY1 bitmode mask 255 mode 1"}, Log())
        form.Close()
    End Sub

    <Fact>
    Public Sub RefreshListsABoardAddedSinceAndReopensTheOneLeft()
        Start("RELAY1")
        File.WriteAllLines(devicesFile, {"RELAY1", "RELAY2"})
        Click("Button1")
        Assert.Equal({"", "RELAY1", "RELAY2"}, Devices().Items.Cast(Of String)())
        Devices().SelectedIndex = 2
        Click("cmdOn_Relay_1")
        File.WriteAllLines(devicesFile, {"RELAY1"})
        Click("Button1")
        Click("cmdOn_Relay_2")
        form.Close()
        Assert.Equal({"RELAY1 open", "RELAY1 bitmode mask 255 mode 1", "RELAY1 close", "RELAY2 open", "RELAY2 bitmode mask 255 mode 1", "RELAY2 pins 1",
                      "RELAY2 close", "RELAY1 open", "RELAY1 bitmode mask 255 mode 1", "RELAY1 pins 2", "RELAY1 close"}, Log())
    End Sub
End Class
