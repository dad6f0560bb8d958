' Each test drives the real frmMain on the radio's stand-in: run by stubs/radio.sh, so that COM1 and
' radio stand in the working folder.
Public Class FormTests

    ''' <summary>
    ''' One complete sentence ending in CR LF. Its fields 1 to 5 are asserted back from the grid as
    ''' latitude "3800.00 N", longitude "07900.00 W" and callsign "VELSANO".
    ''' </summary>
    Private Const Sentence As String = "$GPWPL,3800.00,N,07900.00,W,VELSANO*1A" & vbCrLf

    ''' <summary>
    ''' The caller owns the shown form and disposes it with Using, so each test starts from a
    ''' freshly constructed window.
    ''' </summary>
    Private Shared Function Shown() As frmMain
        Dim f As New frmMain
        f.Show()
        Return f
    End Function

    ' What the radio sends: written to the other end of the stand-in's line.
    Private Shared Sub Send(ByVal text As String)
        ' Each call opens and closes the file, so every write is finished when the method returns.
        Using radio As New IO.FileStream("radio", IO.FileMode.Open, IO.FileAccess.Write)
            Dim bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(text)
            radio.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    ' Clicks Open Port with a timer running, whose Tick the reading loop's DoEvents (or a message box)
    ' calls with the tick's number until the click's handler returns.
    Private Shared Sub Read(ByVal f As frmMain, ByVal tick As Action(Of Integer))
        ' The lambda captures the counter, so tick 1 comes about 100 ms after the click and tick N
        ' about N × 100 ms after it.
        Dim count As Integer = 0
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       count += 1
                                       tick(count)
                                   End Sub
            timer.Start()
            ' PerformClick runs the handler synchronously. The timer is disposed only after Open
            ' Port's handler returns, and disposing it stops any further ticks.
            CType(f.Controls("cmdOpenPort"), Button).PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' The order is Open Port, Close Port, port list. {True, False, True} is the idle state and
    ''' {False, True, False} is the reading state.
    ''' </summary>
    Private Shared Function Buttons(ByVal f As frmMain) As Boolean()
        Return {f.Controls("cmdOpenPort").Enabled, f.Controls("cmdClosePort").Enabled, f.Controls("cboComPort").Enabled}
    End Function

    <Fact>
    Public Sub StartShowsTheWindowReadyToOpenAPort()
        Using f As frmMain = Shown()
            Assert.True(f.Visible)
            Assert.Equal({True, False, True}, Buttons(f))
            Assert.False(f.Controls("cmdFillGrid").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub DiscoveryListsOnlyThePortsThatOpen()
        Using f As frmMain = Shown()
            Dim ports As ComboBox = CType(f.Controls("cboComPort"), ComboBox)
            ' The list holds exactly one item, so any other port that discovery tried is left out.
            Assert.Equal(New Object() {"COM1"}, ports.Items.Cast(Of Object)().ToArray())
            Assert.Equal("COM1", ports.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenPortLogsEachSentenceThatStartsWithDollar()
        Using f As frmMain = Shown()
            Dim grid As DataGridView = CType(f.Controls("DataGridView1"), DataGridView)
            ' The delayed task reads this to learn whether the ticks kept arriving while the
            ' fragment was pending.
            Dim reached As Integer = 0
            Read(f, Sub(tick)
                        reached = tick
                        ' A packet whose line end never comes; were reading to wait for it, the line end
                        ' comes after three seconds.
                        If tick = 1 Then
                            Send("$GPWPL,3800")
                            ' Three seconds is about thirty ticks. If the loop kept pumping
                            ' messages, reached is well past 5 by then and nothing is sent. If
                            ' reached is still below 5, reading is stuck and the line end releases
                            ' it.
                            Threading.Tasks.Task.Delay(3000).ContinueWith(Sub(t) If reached < 5 Then Send(vbCrLf))
                        End If
                        ' Only the two lines starting with "$GPWPL" should become rows. The line
                        ' "no sentence" must not.
                        If tick = 5 Then Send("no sentence" & vbCrLf & Sentence & "$GPWPL,3801.50,S,07901.25,E,ABCDEFGHIJKLM*2B" & vbCrLf)
                        ' Two logged rows and the grid's empty new row.
                        If grid.Rows.Count = 3 OrElse tick = 50 Then CType(f.Controls("cmdClosePort"), Button).PerformClick()
                    End Sub)
            Assert.Equal(3, grid.Rows.Count)
            Assert.IsType(Of Date)(grid.Rows(0).Cells(0).Value)
            ' Cell 2 joins fields 3 and 4 with a space, and cell 3 joins fields 1 and 2 the same
            ' way.
            Assert.Equal(New Object() {"VELSANO", "07900.00 W", "3800.00 N"}, {grid.Rows(0).Cells(1).Value, grid.Rows(0).Cells(2).Value, grid.Rows(0).Cells(3).Value})
            ' The thirteen-letter callsign comes back cut to its first ten characters.
            Assert.Equal(New Object() {"ABCDEFGHIJ", "07901.25 E", "3801.50 S"}, {grid.Rows(1).Cells(1).Value, grid.Rows(1).Cells(2).Value, grid.Rows(1).Cells(3).Value})
            ' Each list box receives one entry per logged sentence, in the same order as the grid
            ' rows.
            Assert.Equal(2, CType(f.Controls("lstDateTime"), ListBox).Items.Count)
            Assert.Equal(New Object() {"VELSANO", "ABCDEFGHIJ"}, CType(f.Controls("lstCallsign"), ListBox).Items.Cast(Of Object)().ToArray())
            Assert.Equal(New Object() {"07900.00 W", "07901.25 E"}, CType(f.Controls("lstLongitude"), ListBox).Items.Cast(Of Object)().ToArray())
            Assert.Equal(New Object() {"3800.00 N", "3801.50 S"}, CType(f.Controls("lstLatitude"), ListBox).Items.Cast(Of Object)().ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub OpenPortWithNoPortSetsTheButtonsBack()
        Using f As frmMain = Shown()
            ' With no port named, opening fails and a message box is shown instead of the reading
            ' loop.
            f.Controls("cboComPort").Text = ""
            Dim told As Boolean = False
            Read(f, Sub(tick)
                        ' Any open form other than f is taken to be the message box. Closing it
                        ' lets the click's handler go on and return.
                        Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(open) open IsNot f)
                        If box IsNot Nothing Then
                            told = True
                            box.Close()
                        End If
                    End Sub)
            Assert.True(told)
            Assert.Equal({True, False, True}, Buttons(f))
        End Using
    End Sub

    <Fact>
    Public Sub ClosePortEndsTheReadingLoop()
        Using f As frmMain = Shown()
            Dim whileReading() As Boolean = Nothing
            Read(f, Sub(tick)
                        ' This is sampled on the first tick, while the loop is running and before
                        ' Close Port is clicked.
                        whileReading = Buttons(f)
                        CType(f.Controls("cmdClosePort"), Button).PerformClick()
                    End Sub)
            Assert.Equal({False, True, False}, whileReading)
            Assert.Equal({True, False, True}, Buttons(f))
        End Using
    End Sub

    ' Exit ends the whole program, so it is clicked in the built program, started as the README does
    ' on the same display; the buttons are where this process's own frmMain shows them.
    <Fact>
    Public Sub ExitWhileReadingEndsTheProgram()
        Dim openPort, exitButton As Drawing.Point
        Using f As frmMain = Shown()
            ' These are screen coordinates of each control's centre. They are taken from a form
            ' shown in this process and reused for the separate program's window.
            Dim centre = Function(name As String) f.Controls(name).PointToScreen(New Drawing.Point(f.Controls(name).Width \ 2, f.Controls(name).Height \ 2))
            openPort = centre("cmdOpenPort")
            exitButton = centre("cmdExit")
        End Using
        Dim program As Process = Process.Start("mono", GetType(frmMain).Assembly.Location)
        Try
            Dim tries As Integer = 0
            ' The poll runs up to 100 times at 100 ms intervals, about ten seconds. It continues
            ' when the tool finds a visible window owned by the new process, or when the tries run
            ' out.
            Do Until XDoTool("search --onlyvisible --pid " & program.Id) OrElse tries = 100
                tries += 1
                Threading.Thread.Sleep(100)
            Loop
            Threading.Thread.Sleep(500)
            XDoTool("mousemove " & openPort.X & " " & openPort.Y & " click 1")
            Threading.Thread.Sleep(500)
            ' A sentence arrives so that Exit is clicked while the loop is actually reading.
            Send(Sentence)
            Threading.Thread.Sleep(500)
            XDoTool("mousemove " & exitButton.X & " " & exitButton.Y & " click 1")
            ' The program must end by itself within ten seconds.
            Assert.True(program.WaitForExit(10000))
        Finally
            ' Kill runs only if the program outlived the wait, so a failing run leaves no process
            ' behind.
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    Private Shared Function XDoTool(ByVal arguments As String) As Boolean
        Using tool As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Output is drained before waiting, so a full output pipe cannot stall the tool. An
            ' exit code of zero counts as success.
            tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return tool.ExitCode = 0
        End Using
    End Function

End Class
