' What the tests share: a registry folder of their own, the pseudo-terminal pair that stands for the
' serial device (COM1 is one end, Far the other), and helpers that pump this thread's messages.
Module Harness
    Public Latin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)
    Public Far As FileStream = StartDevice()

    Private Function StartDevice() As FileStream
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", folder)
        Environment.SetEnvironmentVariable("COM1", folder & "/A")
        Dim socat As Process = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & folder & "/A pty,raw,echo=0,link=" & folder & "/B") _
            With {.UseShellExecute = False, .RedirectStandardError = True})
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() socat.Kill()
        WaitFor(Function() File.Exists(folder & "/B"))
        Process.Start("stty", "-F " & folder & "/B min 0 time 0").WaitForExit()
        Return New FileStream(folder & "/B", FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
    End Function

    ' Pumps this thread's messages until done holds, five seconds at most.
    Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim limit As Date = Now.AddSeconds(5)
        Do Until done() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return done()
    End Function

    Sub SendFar(ByVal text As String)
        Far.Write(Latin1.GetBytes(text), 0, text.Length)
        Far.Flush()
    End Sub

    Function ReadFar(ByVal length As Integer) As String
        Dim text As String = ""
        Dim buffer(255) As Byte
        WaitFor(Function()
                    text &= Latin1.GetString(buffer, 0, Far.Read(buffer, 0, buffer.Length))
                    Return text.Length >= length
                End Function)
        Return text
    End Function

    ' Runs action and closes each modal window that it opens (message boxes too), returning them.
    Function Dialogs(ByVal action As Action) As List(Of Form)
        Dim seen As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If open.Modal AndAlso Not seen.Contains(open) Then
                                           seen.Add(open)
                                           Disarm(open)
                                           open.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Return seen
    End Function

    ' RegistrationForm's Closing calls End, which would end the test run: tests take it off first.
    Sub Disarm(ByVal window As Form)
        If TypeOf window Is RegistrationForm Then
            GetType(Form).GetEvent("Closing").RemoveEventHandler(window, _
                [Delegate].CreateDelegate(GetType(ComponentModel.CancelEventHandler), window, "reg_Closing"))
        End If
    End Sub

    Function MessageText(ByVal box As Form) As String
        Return box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
    End Function

    ' Form1 as the program starts it, with the Registration window of its licence gate closed.
    Function StartBehindGate() As Form1
        Dim main As New Form1
        Dialogs(AddressOf main.Show)
        Return main
    End Function

    ' Connect on COM1, returning the message boxes that it opens.
    Function Connect(ByVal main As Form1, ByVal baud As String) As List(Of Form)
        main.txtport.Text = "1"
        main.txtbaud.Text = baud
        Return Dialogs(AddressOf main.Button2.PerformClick)
    End Function
End Module
