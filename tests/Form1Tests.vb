<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test parallelization is turned off because the tests change process-wide state: the current
''' directory and an environment variable.
''' </summary>
Public Class Form1Tests

    Private Shared Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        ' The trailing separator lets callers append a file name directly, as with Label5.Text &
        ' the installer name.
        Return Folder & Path.DirectorySeparatorChar
    End Function

    ' Makes and shows Form1 as the program does, from the given working folder.
    Private Shared Function ShowForm(ByVal Folder As String) As Form1
        Environment.CurrentDirectory = Folder
        Dim Form As New Form1
        Form.Show()
        Return Form
    End Function

    Private Shared Sub Click(ByVal Button As NSButton)
        ' OnClick is protected, so reflection calls it to raise Click handlers without a real
        ' mouse click.
        GetType(NSButton).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Button, {EventArgs.Empty})
    End Sub

    <Fact>
    Sub StartListsTheUserFolders()
        Dim Folder As String = NewFolder()
        ' These are relative paths under the working folder that ShowForm sets, so the user list
        ' comes from these folders.
        Directory.CreateDirectory(Folder & "C:/Users/anna")
        Directory.CreateDirectory(Folder & "C:/Users/bob")
        Using Form As Form1 = ShowForm(Folder)
            ' The items are sorted before comparing because directory listing order is not fixed.
            Assert.Equal({"anna", "bob"}, Form.NsComboBox1.Items.Cast(Of String).OrderBy(Function(Name) Name))
        End Using
        ' A fresh folder has no Users folder, and the form is expected to show an empty list.
        Using Form As Form1 = ShowForm(NewFolder())
            Assert.Empty(Form.NsComboBox1.Items)
        End Using
    End Sub

    <Fact>
    Sub ChoosingAUserSetsTheDownloadFolder()
        Using Form As Form1 = ShowForm(NewFolder())
            Form.NsComboBox1.Items.Add("anna")
            Form.NsComboBox1.SelectedIndex = 0
            Assert.Equal("C:\Users\anna\Downloads\", Form.Label5.Text)
        End Using
    End Sub

    ' Serves Body (a 404 when Nothing) on a loopback port of the test's own, clicks the download button
    ' and pumps messages until the download has ended.
    Private Shared Function Download(ByVal Body As Byte()) As Form1
        ' Port 0 lets the system pick a free port. The listener is stopped again so that
        ' HttpListener can bind that port.
        Dim Port As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Port.Start()
        Dim Address As String = "http://127.0.0.1:" & CType(Port.LocalEndpoint, IPEndPoint).Port & "/"
        Port.Stop()
        Dim Server As New HttpListener
        Server.Prefixes.Add(Address)
        Server.Start()
        ' BeginGetContext is called only once, so the server answers a single request.
        Server.BeginGetContext(Sub(Result)
                                   Dim Response As HttpListenerResponse = Server.EndGetContext(Result).Response
                                   If Body Is Nothing Then
                                       Response.StatusCode = 404
                                   Else
                                       ' Setting the length before writing sends a Content-Length
                                       ' header, so the client knows the total size from the
                                       ' start.
                                       Response.ContentLength64 = Body.Length
                                       Response.OutputStream.Write(Body, 0, Body.Length)
                                   End If
                                   Response.Close()
                               End Sub, Nothing)
        Environment.SetEnvironmentVariable("REQUIREDSOFTWARE_DOWNLOAD_URL", Address)
        Dim Form As Form1 = ShowForm(NewFolder())
        ' A fresh target folder means a file left from an earlier run cannot satisfy the
        ' assertions.
        Form.Label5.Text = NewFolder()
        Click(Form.NsButton1)
        Dim Deadline As Date = Date.Now.AddSeconds(30)
        ' The wait ends on success (the install button appears), on failure (the download button
        ' is enabled again) or after 30 seconds. DoEvents lets the form's queued UI work run on
        ' this thread.
        Do Until Form.NsButton3.Visible OrElse Form.NsButton1.Enabled OrElse Date.Now > Deadline
            Application.DoEvents()
        Loop
        Server.Close()
        Return Form
    End Function

    <Fact>
    Sub DownloadSavesTheInstallerAndShowsItsProgress()
        ' The two sizes check both units, and seeding Random with the size makes each body
        ' reproducible.
        For Each Size As Integer In {2 * 1024 * 1024, 10 * 1024}
            Dim Body(Size - 1) As Byte
            Call New Random(Size).NextBytes(Body)
            Using Form As Form1 = Download(Body)
                Assert.True(Form.NsButton3.Visible)
                Assert.Equal(Body, File.ReadAllBytes(Form.Label5.Text & "NDP472-KB4054530-x86-x64-AllOS-ENU.exe"))
                Assert.Equal("100%", Form.Label2.Text)
                ' 2 * 1024 * 1024 = 2097152 bytes is above the 1048576 limit, so it is shown as "2
                ' MB"; 10240 bytes is shown as "10 KB".
                Assert.Equal(If(Size > 1024 * 1024, "2 MB von 2 MB", "10 KB von 10 KB"), Form.Label1.Text)
            End Using
        Next
    End Sub

    <Fact>
    Sub FailedDownloadSaysSoAndAllowsARetry()
        Using Form As Form1 = Download(Nothing)
            Assert.Equal("Fehler! Die Datei wurde nicht geladen.", Form.Text)
            Assert.True(Form.NsButton1.Enabled)
            Assert.False(Form.NsButton3.Visible)
        End Using
    End Sub

    <Fact>
    Sub InstallStartsTheInstallerAndTheTimerThatEndsTheProgram()
        Using Form As Form1 = ShowForm(NewFolder())
            Form.Label5.Text = NewFolder()
            Dim Installer As String = Form.Label5.Text & "NDP472-KB4054530-x86-x64-AllOS-ENU.exe"
            ' The installer is a shell script that creates a marker file. chmod makes it
            ' executable so it can be started as a program.
            File.WriteAllText(Installer, "#!/bin/sh" & vbLf & "touch """ & Installer & ".started""" & vbLf)
            Process.Start("chmod", "+x """ & Installer & """").WaitForExit()
            Click(Form.NsButton3)
            ' The timer's state is read and then stopped at once, so its tick cannot end the
            ' program during the rest of the test.
            Dim TimerStarted As Boolean = Form.Timer1.Enabled
            Form.Timer1.Stop()
            Assert.True(TimerStarted)
            Dim Deadline As Date = Date.Now.AddSeconds(10)
            ' The installer runs as a separate process, so the test polls for the marker file for
            ' up to 10 seconds.
            Do Until File.Exists(Installer & ".started") OrElse Date.Now > Deadline
                Threading.Thread.Sleep(100)
            Loop
            Assert.True(File.Exists(Installer & ".started"))

            ' A missing installer is told in a message box, which the Closer timer closes.
            Form.Label5.Text = NewFolder()
            Dim Message As Form = Nothing
            ' Closer ticks on the UI thread while the modal message loop runs and closes the first
            ' open form other than Form1. The click below returns only after that form closes.
            Using Closer As New Timer With {.Interval = 100, .Enabled = True}
                AddHandler Closer.Tick, Sub()
                                            Message = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(Open) Open IsNot Form)
                                            If Message IsNot Nothing Then Message.Close()
                                        End Sub
                Click(Form.NsButton3)
            End Using
            Assert.NotNull(Message)
            ' Timer1 was stopped earlier, so this checks that the click with a missing installer
            ' did not start it again.
            Assert.False(Form.Timer1.Enabled)
        End Using
    End Sub

    <Fact>
    Sub ProgressBarKeepsValueInItsRange()
        ' The initializer sets Minimum first, which clamps the starting 0 to 10; setting Maximum
        ' to 20 then keeps 10.
        Using Bar As New NSProgressBar With {.Minimum = 10, .Maximum = 20}
            Assert.Equal(10, Bar.Value)
            Bar.Value = 25
            Assert.Equal(20, Bar.Value)
        End Using
    End Sub

    ' Beenden ends the whole process, so it is clicked on the built program in a process of its own.
    <Fact>
    Sub QuitEndsTheProgram()
        Dim Program As Process = Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RequiredSoftware.exe") & """")
        Try
            For Attempt As Integer = 1 To 10
                ' Each attempt waits up to 30 seconds for the visible window with that title, then
                ' clicks at a fixed point inside it. After each attempt, up to one second is given
                ' for the program to exit.
                Process.Start("timeout", "30 xdotool search --sync --onlyvisible --name ""Required Software Downloader"" mousemove --window %1 557 272 click 1").WaitForExit()
                If Program.WaitForExit(1000) Then Exit For
            Next
            Assert.True(Program.HasExited)
            Assert.Equal(0, Program.ExitCode)
        Finally
            ' The program is killed in the Finally block so that a program that did not exit does
            ' not outlive the test.
            If Not Program.HasExited Then Program.Kill()
        End Try
    End Sub
End Class
