' Drives a four-relay device through the FT_ library calls. refreshDevices fills the list with
' connected serial numbers, and choosing an entry closes the previous handle and opens the new
' device in bit-bang mode. Every output is one byte whose low four bits give the relay states, so
' values run from 0 to 15. currentValue holds the last byte written successfully, which lets the
' relay buttons and demos build each new byte from the previous one. The FT_Handle,
' FT_Serial_Number and FT_Status globals carry state between these routines, and closing the form
' closes the handle.
Imports System.ComponentModel

Public Class Form1
    ''' <summary>
    ''' Holds serials by device index; the list box shows the same serial one row lower because of
    ''' its blank first entry.
    ''' </summary>
    Dim serials(50) As String
    Dim deviceCount As Integer
    ''' <summary>
    ''' Starts at 100 rather than 0 or -1, so the first real selection differs from it and also
    ''' counts as a previous device (&gt;= 0).
    ''' </summary>
    Dim selectedDeviceIdx As Integer
    ''' <summary>
    ''' The last relay byte written successfully; setRelay and demo mode 3 derive new bytes from it.
    ''' </summary>
    Dim currentValue As Integer
    Private Sub refreshDevices()
        ' Clear devices list
        lstDevices.Items.Clear()
        ' The blank row at index 0 lets the user deselect; choosing it makes selectDevice store an
        ' empty serial, and openDevice then opens nothing.
        lstDevices.Items.Add("")
        ' get the number of connected devices
        FT_Status = FT_GetNumberOfDevices(deviceCount, vbNullChar, &H80000000)
        If FT_Status = 0 Then
            ' get the serial numbers of all the connected devices and display them
            Dim i As Integer
            Dim s As String
            For i = 0 To deviceCount - 1
                ' get the serial number of the device at this index
                s = Space(16)
                FT_Status = FT_GetDeviceString(i, s, &H40000001)
                ' On a failed read the loop stops, so the list keeps only the serials already
                ' added.
                If FT_Status <> 0 Then Exit Sub
                ' store the serial number in our array
                s = Strings.Left(s, InStr(1, s, vbNullChar) - 1)
                serials(i) = s
                ' display the serial number in the listbox
                lstDevices.Items.Add(s)
            Next
            ' if there's only one device connected, then select it
            If (deviceCount = 1) Then
                ' Index 1 is the single device's row because of the blank entry; setting it raises
                ' SelectedIndexChanged, which opens that device.
                lstDevices.SelectedIndex = 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Also handles the Refresh button, so each refresh resets the tracked selection and relay
    ''' value before listing devices again.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load, cmdRefresh.Click
        selectedDeviceIdx = 100 ' override the selected device index
        currentValue = 0 ' the value we last set
        refreshDevices()
    End Sub
    Private Sub setBitBangMode()
        FT_Status = FT_SetBitMode(FT_Handle, &HFF, 1)
        If FT_Status = 0 Then

        Else
            ' Only failure is reported; openDevice calls this right after a successful open.
            MsgBox("Failed to set bit-bang mode.")
            Exit Sub
        End If
    End Sub
    Private Sub cycle()
        ' cycles through all relay combinations, then switches them off
        Dim i As Integer
        Dim bytesWritten As Integer

        ' Writes each byte from 0 to 15 with a 250 ms pause, so every combination of the four
        ' relays appears in turn, then writes 0 to turn all off.
        For i = 0 To 15
            FT_Status = FT_Write_Bytes(FT_Handle, i, 1, bytesWritten)
            If FT_Status <> 0 Then Exit Sub
            Sleep(250)
        Next
        FT_Out_Buffer(0) = &H0
        FT_Status = FT_Write_Bytes(FT_Handle, &H0, 1, bytesWritten)
        If FT_Status <> 0 Then Exit Sub
    End Sub
    Private Sub setValue(ByVal val As Integer)
        ' show empty status
        lblStatus.Text = ""
        ' abort if there's no device selected
        If FT_Serial_Number = "" Then
            lblStatus.Text = "No device selected"
            Exit Sub
        End If
        ' set the new value
        Dim bytesWritten As Integer
        ' Writes only bytes in 0..15; currentValue changes only after a successful write, so a
        ' failed or rejected value leaves the previous state as the base for later changes.
        If val >= 0 And val <= 15 Then
            FT_Status = FT_Write_Bytes(FT_Handle, val, 1, bytesWritten)
            If FT_Status <> 0 Then
                lblStatus.Text = "Failed to write to device."
                Exit Sub
            End If
            currentValue = val
        Else
            lblStatus.Text = "invalid number: " & val & "must be 0-15"
        End If
    End Sub
    Private Sub openDevice()
        ' don't open a device if none is selected
        If FT_Serial_Number = "" Then Exit Sub
        ' open the selected device
        FT_Status = FT_OpenBySerialNumber(FT_Serial_Number, 1, FT_Handle)
        ' display an error if the device can't be opened
        If FT_Status <> 0 Then
            MsgBox("Failed to open device.")
            Exit Sub
        End If
        ' enable bitmode
        setBitBangMode()
    End Sub
    Private Sub closeDevice()
        ' close opened device
        FT_Status = FT_Close(FT_Handle)
        If FT_Status <> 0 Then Exit Sub
    End Sub
    Private Sub selectDevice(ByVal idx)
        Dim previousDevIdx As Integer
        previousDevIdx = selectedDeviceIdx
        ' The new index is recorded before the checks, so reselecting the same row or picking -1
        ' still updates it, and the serial is cleared.
        selectedDeviceIdx = idx
        ' if the selectedIdx is valid, open the device and store its serial number
        If (idx >= 0) And (idx <> previousDevIdx) Then
            ' close the previous device
            If previousDevIdx >= 0 Then
                closeDevice()
            End If
            ' For index 0 this is the blank row, so the serial becomes empty and openDevice
            ' returns without opening anything.
            FT_Serial_Number = lstDevices.Items(idx)
            ' open the device
            openDevice()
        Else ' blank out the serial number
            FT_Serial_Number = ""
        End If
    End Sub
    Private Sub setRelay(ByVal relayNumber As Integer, ByVal setOn As Boolean)
        ' abort if there's no device selected
        If selectedDeviceIdx < 0 Then
            lblStatus.Text = "no board selected"
            Exit Sub
        End If
        Dim newValue As Integer
        lblStatus.Text = ""
        If setOn Then
            ' Subtraction binds tighter than <<, so relay n maps to bit n-1: turning on relay 2
            ' when currentValue is 5 gives 5 Or 2 = 7.
            newValue = currentValue Or (1 << relayNumber - 1)
        Else
            ' Clears only that relay's bit: turning off relay 3 when currentValue is 7 gives 7 And
            ' Not 4 = 3.
            newValue = currentValue And Not (1 << relayNumber - 1)
        End If
        setValue(newValue)
    End Sub
    Private Sub lstDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDevices.SelectedIndexChanged
        selectDevice(lstDevices.SelectedIndex)
    End Sub

    Private Sub cmdOn_Relay_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOn_Relay_1.Click
        setRelay(1, True)
    End Sub

    Private Sub cmdOff_Relay_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOff_Relay_1.Click
        setRelay(1, False)
    End Sub

    Private Sub cmdOn_Relay_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOn_Relay_2.Click
        setRelay(2, True)
    End Sub

    Private Sub cmdOff_Relay_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOff_Relay_2.Click
        setRelay(2, False)
    End Sub
    Private Sub cmdOn_Relay_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOn_Relay_3.Click
        setRelay(3, True)
    End Sub

    Private Sub cmdOff_Relay_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOff_Relay_3.Click
        setRelay(3, False)
    End Sub
    Private Sub cmdOn_Relay_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOn_Relay_4.Click
        setRelay(4, True)
    End Sub

    Private Sub cmdOff_Relay_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOff_Relay_4.Click
        setRelay(4, False)
    End Sub
    Private Sub demo(ByVal mode As Integer)
        ' show empty status
        lblStatus.Text = ""
        ' abort if there's no device selected
        If FT_Serial_Number = "" Then
            lblStatus.Text = "No device selected"
            Exit Sub
        End If
        Dim delay As Integer
        Dim cycles As Integer
        ' Bad cycle text falls back to one cycle; a parsed count of zero or less skips the loop,
        ' so only the two zero writes happen.
        If Not Integer.TryParse(txtCycles.Text, cycles) Then
            lblStatus.Text = "invalid cycles, using 1"
            cycles = 1
        End If
        If Not Integer.TryParse(txtDelay.Text, delay) Then
            lblStatus.Text = "invalid delay, using 100"
            delay = 100
        Else
            ' Sets a floor of 100 ms on the pause between frames.
            If delay < 100 Then
                lblStatus.Text = "delay too small, using 100"
                delay = 100
            End If
        End If
        ' Values above 3 run pattern 3; a negative mode matches no Case and only writes 0.
        If mode > 3 Then mode = 3
        ' Starting from 0 gives the patterns below, which depend on currentValue, a known base.
        setValue(0)
        Dim timesRun As Integer
        Dim frame As Integer
        For timesRun = 0 To (cycles - 1)
            Select Case mode
                Case 0  ' binary counter
                    For frame = 0 To 15
                        setValue(frame)
                        Sleep(delay)
                    Next
                Case 1  ' shift 1
                    For frame = 0 To 3
                        setValue(1 << frame)
                        Sleep(delay)
                    Next
                Case 2  ' kitt
                    ' Only the first pass shows 1; later passes start from 2 because the previous
                    ' pass ended on 1. A full pass gives 2,4,8,4,2,1.
                    If timesRun = 0 Then
                        setValue(1)
                        Sleep(delay)
                    End If
                    For frame = 1 To 3
                        setValue(1 << frame)
                        Sleep(delay)
                    Next
                    For frame = 2 To 0 Step -1
                        setValue(1 << frame)
                        Sleep(delay)
                    Next
                Case 3  ' shift 4
                    For frame = 0 To 3
                        ' Fills from the bottom up: starting at 0 this gives 1, 3, 7, 15.
                        setValue((currentValue << 1) + 1)
                        Sleep(delay)
                    Next
                    For frame = 0 To 3
                        ' Empties from the bottom: 15-1=14, 14-2=12, 12-4=8, 8-8=0, so each pass
                        ' ends at 0.
                        setValue(currentValue - (1 << frame))
                        Sleep(delay)
                    Next
            End Select
        Next
        ' Whatever pattern ran, the demo ends with all relays off.
        setValue(0)
    End Sub

    Private Sub cmdShift1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShift1.Click
        demo(1)
    End Sub
    Private Sub cmdShift4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShift4.Click
        demo(3)
    End Sub
    Private Sub cmdBinaryCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBinaryCounter.Click
        demo(0)
    End Sub

    Private Sub cmdKnightRider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKnightRider.Click
        demo(2)
    End Sub

    Private Sub Form1_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closes whatever FT_Handle currently holds when the form closes.
        closeDevice()
    End Sub
End Class
