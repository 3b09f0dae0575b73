''' <summary>
''' Lists the computer's serial ports, opens the chosen one, and sends the one-character commands
''' "1", "2" and "3" to a device on it. A single button both connects and disconnects, and its
''' caption decides which. The command buttons and the polling timer are switched on only after the
''' port opens. While connected, the timer shows any received text in a text box. Two text boxes set
''' a picture count and a time in seconds, which drive a loop that repeats "1", "2", a wait, then
''' "3".
''' </summary>
Public Class Form1
    Dim StrBufferOut As String
    Dim strBufferIn As String
    Dim PicturesToTake As Decimal
    Dim PicturesTaken As Decimal

    Dim Totaltime As Double
    Dim waiting As Decimal
  
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StrBufferOut = ""
        strBufferIn = ""
        ' The command buttons and timer stay off until btnConectar_Click opens a port.
        btnConectar.Enabled = False
        btnEnviarDato.Enabled = False
        btnRightOff.Enabled = False
        btnAllOn.Enabled = False

        tmrTimer.Enabled = False
    End Sub
    Private Sub btnDeterminarConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeterminarConexion.Click
        Dim Puerto As String

        cboPuertos.Items.Clear()
        For Each Puerto In My.Computer.Ports.SerialPortNames
            cboPuertos.Items.Add(Puerto)
        Next

        ' The first port found is preselected; with none, the connect and command buttons are
        ' switched off again.
        If cboPuertos.Items.Count > 0 Then
            cboPuertos.Text = cboPuertos.Items(0)
            MessageBox.Show("Select USB Port")
            btnConectar.Enabled = True
        Else
            MessageBox.Show("No USB found")
            btnConectar.Enabled = False
            btnEnviarDato.Enabled = False
            btnRightOff.Enabled = False
            btnAllOn.Enabled = False
            cboPuertos.Items.Clear()
            cboPuertos.Text = ("                         ")
        End If
    End Sub

    Private Sub btnConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConectar.Click
        ' The caption holds the connection state: "Connect" opens the port and "Disconnect" closes
        ' it.
        If btnConectar.Text = "Connect" Then
            spPuertos.PortName = cboPuertos.Text
            Try
                spPuertos.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            btnConectar.Text = "Disconnect"
            btnEnviarDato.Enabled = True
            btnRightOff.Enabled = True
            btnAllOn.Enabled = True
           
            tmrTimer.Enabled = True
        ElseIf btnConectar.Text = "Disconnect" Then
            btnConectar.Text = "Connect"
            btnEnviarDato.Enabled = False
            btnRightOff.Enabled = False
            btnAllOn.Enabled = False
            
            ' The timer stops before the port closes, so no tick reads from a closed port.
            tmrTimer.Enabled = False
            spPuertos.Close()
        End If
    End Sub
    Private Sub tmrTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimer.Tick
        ' Each tick shows only the text read on that tick and replaces what was shown before.
        If spPuertos.BytesToRead > 0 Then strBufferIn = spPuertos.ReadExisting()
        If strBufferIn <> "" Then
            txtBufferIn.Text = strBufferIn
            strBufferIn = ""
            spPuertos.DiscardInBuffer()
        End If
    End Sub
    Private Sub btnEnviarDato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviarDato.Click
        ' Clearing the output buffer first drops any earlier command not yet sent.
        spPuertos.DiscardOutBuffer()
        StrBufferOut = "2"

        spPuertos.Write(StrBufferOut)
    End Sub
    Private Sub btnRightOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRightOff.Click
        spPuertos.DiscardOutBuffer()
        StrBufferOut = "3"
        spPuertos.Write(StrBufferOut)
    End Sub

    Private Sub btnAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllOn.Click
        ' With a count of 3 and a time of 1.5, there are three rounds of about 3.5 s each: 1.5 s
        ' between "2" and "3", then a 2 s pause. The loop sleeps on the form's thread, so the
        ' window does not respond until it ends.
        PicturesTaken = 0
        ' A count of 0 or less, or from empty or non-numeric text, sends nothing.
        Do While PicturesTaken < PicturesToTake

            spPuertos.DiscardOutBuffer()
            StrBufferOut = "1"
            spPuertos.Write(StrBufferOut)
            spPuertos.DiscardOutBuffer()
            StrBufferOut = "2"
            spPuertos.Write(StrBufferOut)
            ' Seconds become milliseconds, so 2.5 gives 2500. A negative time waits 0, and the
            ' wait stops at Integer.MaxValue, the most that Sleep takes.
            waiting = Math.Min(Math.Max(Totaltime, 0) * 1000, Integer.MaxValue)
            System.Threading.Thread.Sleep(Convert.ToInt32(waiting))
            spPuertos.DiscardOutBuffer()
            StrBufferOut = "3"
            spPuertos.Write(StrBufferOut)
            PicturesTaken = PicturesTaken + 1
            System.Threading.Thread.Sleep(2000)

        Loop

    End Sub
    Private Sub NPictures_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NPictures.TextChanged
        Dim count As Integer
        ' If parsing fails, count stays 0, so the loop sends nothing.
        Integer.TryParse(NPictures.Text, count)
        PicturesToTake = count
    End Sub
    Private Sub Totaltimes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Totaltimes.TextChanged
        Dim seconds As Double
        ' If parsing fails, the time is 0, so "3" follows "2" with no wait.
        Double.TryParse(Totaltimes.Text, seconds)
        Totaltime = seconds
    End Sub
End Class
