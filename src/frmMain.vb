''' <summary>
''' Reads position packets from a serial port and lists each one's arrival time, callsign, longitude
''' and latitude in four list boxes and a grid. On load it tries COM1 to COM10 and offers the ports
''' that open. Open Port then polls the shared SerialPort1 in a loop on the UI thread, kept
''' responsive by DoEvents, until the port is closed. Close Port, whether clicked or called after a
''' failed open, ends that loop by closing the port and resets the buttons.
''' </summary>
Public Class frmMain
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ComPortNo As Integer = 0

        cmdClosePort.Enabled = False
        cmdFillGrid.Visible = False

        ' A port is listed only if it can be opened now; absent or busy ports throw, and the empty
        ' Catch skips them.
        For ComPortNo = 1 To 10
            Try
                ' Str puts a leading space before a positive number, so LTrim removes it, giving
                ' "COM3" rather than "COM 3".
                SerialPort1.PortName = "COM" + LTrim(Str(ComPortNo))
                SerialPort1.Open()
                If SerialPort1.IsOpen = True Then
                    cboComPort.Items.Add("COM" & ComPortNo)
                    SerialPort1.Close()
                End If
            Catch
            End Try
        Next ComPortNo

        If cboComPort.Items.Count > 0 Then
            cboComPort.SelectedIndex = 0
        End If

    End Sub

    Private Sub cmdOpenPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenPort.Click
        Dim PacketChar As String = ""
        Dim PacketStr As String = ""
        Dim Longitude As String = ""
        Dim Latitude As String = ""
        Dim LongitudeWE As String = ""
        Dim LatitudeNS As String = ""
        Dim CharIn As String = ""
        Dim Callsign As String
        Dim CharPos As Integer

        Callsign = ""

        CharPos = 0
        cmdOpenPort.Enabled = False
        cmdClosePort.Enabled = True
        cboComPort.Enabled = False

        Try
            SerialPort1.PortName = cboComPort.Text
            SerialPort1.Open()
        Catch ex As Exception
            ' No port found, or a missing or busy one: Close Port sets the buttons back.
            cmdClosePort_Click(sender, e)
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Do
            If SerialPort1.BytesToRead > 0 Then
                PacketChar = SerialPort1.ReadChar
                ' ReadChar returns a character code, which is stored here as digits; 36 is the
                ' code of "$", and Chr below turns it back into that character at the front of the
                ' packet.
                If PacketChar = 36 Then
                    Callsign = ""
                    ' ReadLine blocks the UI until the line ends, or for ReadTimeout at most; a packet
                    ' whose line end does not come by then is dropped.
                    Try
                        PacketStr = Chr(PacketChar) & SerialPort1.ReadLine()
                    Catch ex As TimeoutException
                        Continue Do
                    End Try
                    ' Fields sit at fixed places counted from the "$": latitude is characters 8 to
                    ' 14, its N/S at 16, longitude 18 to 25 and its E/W at 27.
                    Latitude = Mid(PacketStr, 8, 7)
                    LatitudeNS = Mid(PacketStr, 16, 1)
                    Longitude = Mid(PacketStr, 18, 8)
                    LongitudeWE = Mid(PacketStr, 27, 1)
                    CharPos = 28

                    ' The callsign starts at character 29 and stops at "*" or after character 38,
                    ' so it is at most ten characters; Mid past the end of a short line gives "",
                    ' so the callsign just comes out shorter.
                    Do
                        CharPos = CharPos + 1
                        CharIn = Mid(PacketStr, CharPos, 1)
                        If CharIn = "*" Then
                            Exit Do
                        End If
                        Callsign = Callsign + CharIn
                    Loop Until CharPos = 38

                    lstDateTime.Items.Add(DateTime.Now)
                    lstCallsign.Items.Add(Callsign)
                    lstLongitude.Items.Add(Longitude & " " & LongitudeWE)
                    lstLatitude.Items.Add(Latitude & " " & LatitudeNS)

                    Dim RowNo As Integer = DataGridView1.Rows.Add()
                    ' Now is read again here, so the grid time can differ slightly from the time
                    ' in the list.
                    DataGridView1.Rows(RowNo).Cells(0).Value = DateTime.Now()
                    DataGridView1.Rows(RowNo).Cells(1).Value = Callsign
                    DataGridView1.Rows(RowNo).Cells(2).Value = Longitude & " " & LongitudeWE
                    DataGridView1.Rows(RowNo).Cells(3).Value = Latitude & " " & LatitudeNS

                End If
            End If

            ' DoEvents lets Close Port and Exit clicks run inside this loop; once the port is
            ' closed, the While test ends it.
            Application.DoEvents()
        Loop While SerialPort1.IsOpen = True

    End Sub

    Private Sub cmdClosePort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClosePort.Click
        cmdClosePort.Enabled = False
        cmdOpenPort.Enabled = True
        cboComPort.Enabled = True
        SerialPort1.Close()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If
        ' End stops the process at once, which also ends an Open Port loop still on the call
        ' stack.
        Me.Close()
        End

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Adds one fixed sample row without reading the port; the button is hidden on load.
    ''' </summary>
    Private Sub cmdFillGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFillGrid.Click
        Dim RowNo As Integer = DataGridView1.Rows.Add()
        DataGridView1.Rows(RowNo).Cells(0).Value = DateTime.Now()
        DataGridView1.Rows(RowNo).Cells(1).Value = "VELSANO"
        DataGridView1.Rows(RowNo).Cells(2).Value = "3800.000 N"
        DataGridView1.Rows(RowNo).Cells(3).Value = "07900.000 W"
    End Sub

End Class
