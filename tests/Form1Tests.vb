''' <summary>
''' Drives the main form through its buttons against a SerialDevice linked at /dev/ttyUSB9, created
''' fresh for each test instance together with the form. Tests click buttons with PerformClick and
''' read back the form's controls, the port state and the bytes the device recorded. Buttons that
''' raise a message box go through ClickAndCloseMessage so the test does not stop at the box.
''' Connect must run before any test that sends or receives data.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly device As New SerialDevice("/dev/ttyUSB9")
    Private ReadOnly form As New Form1

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Under Mono, disposing the form leaves its serial port open.
        form.spPuertos.Close()
        form.Dispose()
        device.Dispose()
    End Sub

    ' Clicks a button that opens a message box, and closes the box as a user would.
    Private Shared Sub ClickAndCloseMessage(ByVal button As Button)
        ' The WinForms timer ticks on the UI thread, so it can only fire while the message box's
        ' modal loop is pumping messages.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        ' The list is copied first because closing a form changes
                                        ' OpenForms during the loop.
                                        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If open.Modal Then open.Close()
                                        Next
                                    End Sub
            closer.Start()
            button.PerformClick()
        End Using
    End Sub

    Private Sub Connect()
        ClickAndCloseMessage(form.btnDeterminarConexion)
        ' The device's name must be typed after the search, because the search fills the combo's
        ' items.
        form.cboPuertos.Text = device.PortName
        form.btnConectar.PerformClick()
    End Sub

    ''' <summary>
    ''' Received holds every byte sent since the device started, so expected must include earlier
    ''' sends, as in "23" after "2".
    ''' </summary>
    Private Function DeviceReceives(ByVal expected As String) As Boolean
        Dim waited As Stopwatch = Stopwatch.StartNew()
        ' Checks every 20 ms and gives up after 3000 ms.
        Do While device.Received <> expected AndAlso waited.ElapsedMilliseconds < 3000
            Threading.Thread.Sleep(20)
        Loop
        Return device.Received = expected
    End Function

    <Fact>
    Public Sub OpensWithTitleLogoAndSerialButtonsDisabled()
        Assert.Equal("Tech 360", form.Text)
        Assert.NotNull(form.LogoRalmeBex.Image)
        Assert.False(form.btnConectar.Enabled OrElse form.btnEnviarDato.Enabled OrElse form.btnRightOff.Enabled OrElse form.btnAllOn.Enabled)
    End Sub

    <Fact>
    Public Sub SearchPortsListsTheDeviceAndEnablesConnect()
        ClickAndCloseMessage(form.btnDeterminarConexion)
        Assert.Contains(device.PortName, form.cboPuertos.Items.Cast(Of String))
        Assert.True(form.btnConectar.Enabled)
    End Sub

    <Fact>
    Public Sub ConnectAndDisconnectToggleTheCaptionButtonsAndPort()
        ClickAndCloseMessage(form.btnDeterminarConexion)
        ' Appending "0" gives a name with no device behind it, so the connect attempt must leave
        ' the form disconnected.
        form.cboPuertos.Text = device.PortName & "0"
        ClickAndCloseMessage(form.btnConectar)
        Assert.Equal("Connect", form.btnConectar.Text)
        Assert.False(form.tmrTimer.Enabled OrElse form.btnAllOn.Enabled)
        Connect()
        Assert.Equal("Disconnect", form.btnConectar.Text)
        Assert.True(form.spPuertos.IsOpen)
        Assert.True(form.btnEnviarDato.Enabled AndAlso form.btnRightOff.Enabled AndAlso form.btnAllOn.Enabled)
        form.btnConectar.PerformClick()
        Assert.Equal("Connect", form.btnConectar.Text)
        Assert.False(form.spPuertos.IsOpen)
        Assert.False(form.btnEnviarDato.Enabled OrElse form.btnRightOff.Enabled OrElse form.btnAllOn.Enabled)
    End Sub

    <Fact>
    Public Sub OnSendsTwoAndOffSendsThree()
        Connect()
        form.btnEnviarDato.PerformClick()
        Assert.True(DeviceReceives("2"), device.Received)
        form.btnRightOff.PerformClick()
        Assert.True(DeviceReceives("23"), device.Received)
    End Sub

    <Fact>
    Public Sub WhatTheDeviceSendsShowsInTheReceiveBoxWhileTheFormStaysResponsive()
        Connect()
        ' Sends the bytes of "ready" with no line ending, from a pool thread, after one second.
        Task.Delay(1000).ContinueWith(Sub(delay) device.Send("ready"))
        Dim waited As Stopwatch = Stopwatch.StartNew()
        Do While waited.ElapsedMilliseconds < 500
            Application.DoEvents()
        Loop
        ' A tick with nothing waiting must not hold the form until the line comes.
        Assert.True(waited.ElapsedMilliseconds < 1000)
        Do While form.txtBufferIn.Text = "" AndAlso waited.ElapsedMilliseconds < 4000
            Application.DoEvents()
        Loop
        Assert.Equal("ready", form.txtBufferIn.Text)
    End Sub

    <Fact>
    Public Sub CaptureSendsOneTwoThreeForEachPictureAndNothingWithoutACount()
        Connect()
        ' This first click has a time but no picture count, so it must send nothing. The second
        ' click, with a count of 2, must send "123" twice.
        form.Totaltimes.Text = "0.1"
        form.btnAllOn.PerformClick()
        form.NPictures.Text = "2"
        form.btnAllOn.PerformClick()
        Assert.True(DeviceReceives("123123"), device.Received)
    End Sub
End Class
