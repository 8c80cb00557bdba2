' One test for each thing that the program does, through its own forms, and one of ExecuteNonQuery's error path.
Public Class ProgramTests
    Implements IDisposable
    ''' <summary>
    ''' The Form1 that a test starts; xUnit builds a new instance for each test, so this is only the
    ''' current test's window.
    ''' </summary>
    Dim main As Form1

    Public Sub New()
        ' Without a saved baud, Form1_Load keeps the designer's settings. Keys are spelt as the program
        ' spells them: Mono's registry takes "Software\LBS\" and "Software\LBS" for two keys.
        Registry.LocalMachine.CreateSubKey("Software\TORVEZA\").DeleteValue("fullbaud", False)
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test, so a test that fails midway still closes its window.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not main Is Nothing Then main.Close()
    End Sub

    ''' <summary>
    ''' Each key fails the gate (none stored, too short, too long), and Single demands exactly one
    ''' modal window, the Registration form, per start.
    ''' </summary>
    <Fact> Sub StartWithoutValidKeyShowsRegistration()
        For Each key As String In New String() {Nothing, "1", "123456789012345678901"}
            If key Is Nothing Then
                ' With False, DeleteValue does not throw when the value is already absent.
                Registry.LocalMachine.CreateSubKey("Software\LBS\").DeleteValue("fruit", False)
            Else
                Registry.LocalMachine.CreateSubKey("Software\LBS\").SetValue("fruit", key)
            End If
            main = New Form1
            Dim seen As List(Of Form) = Dialogs(AddressOf main.Show)
            Assert.IsType(Of RegistrationForm)(seen.Single())
            main.Close()
        Next
    End Sub

    <Fact> Sub WrongKeysAreStoredAndRefused()
        Dim registration As New RegistrationForm
        ' Taken off before Show, so the Close at the end does not call End.
        Disarm(registration)
        registration.Show()
        Dim stat As Process = Process.Start(New ProcessStartInfo("stat", "-f -c %i /") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Label4 shows the low 32 bits of the root file system's ID read as a signed number, made
        ' positive; an ID ending in ffffffff reads as -1 and shows as "1".
        Assert.Equal(CStr(Math.Abs(Convert.ToInt32(Right(stat.StandardOutput.ReadToEnd().Trim(), 8), 16))), registration.Label4.Text)
        For Each key As String In New String() {"", "1"}
            registration.txtreg.Text = key
            Dim boxes As List(Of Form) = Dialogs(AddressOf registration.Button1.PerformClick)
            Assert.Matches("^Invalid Key Error 1X.+LX$", MessageText(boxes.Single()))
            ' A refused key is still stored, the empty one included, after its single error box.
            Assert.Equal(key, Registry.LocalMachine.OpenSubKey("Software\LBS\").GetValue("fruit"))
        Next
        registration.Close()
    End Sub

    <Fact> Sub SettingsComeBackAtNextStart()
        main = StartBehindGate()
        ' The constructor removed the saved baud, so this is the designer's setting.
        Assert.Equal("9600,N,8,1", main.txtbaud.Text)
        main.txtbaud.Text = "4800,E,7,2"
        main.txtport.Text = "3"
        main.RadioButton1.Checked = True
        main.CheckBox1.Checked = True
        main.CheckBox2.Checked = True
        ' Closing must save all five settings, since the next start reads them back.
        main.Close()
        main = StartBehindGate()
        Assert.Equal("4800,E,7,2", main.txtbaud.Text)
        Assert.Equal("3", main.txtport.Text)
        Assert.True(main.RadioButton1.Checked And Not main.RadioButton2.Checked And main.CheckBox1.Checked And main.CheckBox2.Checked)
    End Sub

    <Fact> Sub ConnectOpensThePortAtTheSettings()
        main = StartBehindGate()
        ' "9600,X" fails the stub's settings pattern, so opening throws, one box titled Com Port
        ' Error opens and the status stays Closed.
        Assert.Equal("Com Port Error", Connect(main, "9600,X").Single().Text)
        Assert.Equal("Closed", main.lblstatus.Text)
        ' Chooses XOn/XOff: the stub passes ixon to stty only for that handshaking, which the
        ' check on " ixon" below relies on.
        main.RadioButton1.Checked = True
        Assert.Empty(Connect(main, "4800,N,8,1"))
        Assert.Equal("Open", main.lblstatus.Text)
        Assert.False(main.Button2.Enabled)
        ' Reads back the line settings that the stub applied to the COM1 end of the
        ' pseudo-terminal pair.
        Dim stty As Process = Process.Start(New ProcessStartInfo("stty", "-a -F " & Environment.GetEnvironmentVariable("COM1")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim line As String = stty.StandardOutput.ReadToEnd()
        Assert.Contains("speed 4800 baud", line)
        Assert.Contains(" ixon", line)
    End Sub

    <Fact> Sub DisconnectClosesAndSaysWhenAlreadyClosed()
        main = StartBehindGate()
        Connect(main, "9600,N,8,1")
        ' A close of an open port must open no box and enable Connect again.
        Assert.Empty(Dialogs(AddressOf main.Button3.PerformClick))
        Assert.Equal("Closed", main.lblstatus.Text)
        Assert.True(main.Button2.Enabled)
        Assert.Equal("Error Port Already Closed", MessageText(Dialogs(AddressOf main.Button3.PerformClick).Single()))
    End Sub

    <Fact> Sub ReceivedDataShowsAsTextAndCodesWhenDisplayIsOn()
        main = StartBehindGate()
        main.CheckBox2.Checked = True
        Connect(main, "9600,N,8,1")
        SendFar("A" & ControlChars.CrLf)
        ' Each byte shows as its code in brackets; after code 10 comes a bar and a line break, so
        ' "A", CR, LF give "(65)(13)|(10)" and CrLf.
        Assert.True(WaitFor(Function() main.rtb1.Text = "(65)(13)|(10)" & ControlChars.CrLf))
        Assert.StartsWith("A", main.rtb2.Text)
        main.CheckBox2.Checked = False
        SendFar("B")
        ' With display off, both boxes must end empty even after B arrives.
        Assert.True(WaitFor(Function() main.rtb1.Text = "" And main.rtb2.Text = ""))
    End Sub

    <Fact> Sub WedgeTypesReceivedTextLiterally()
        main = StartBehindGate()
        main.CheckBox1.Checked = True
        Connect(main, "9600,N,8,1")
        main.Activate()
        main.RichTextBox1.Text = ""
        ' The wedge types into the focused control, so the box is emptied and focused first.
        main.RichTextBox1.Focus()
        ' Mono's SendKeys types letters, digits and unshifted marks; it refuses {(} and types {+} as
        ' nothing, so the braces that make + and ( literal on .NET can't be tried here.
        SendFar("Wedge 42.")
        Assert.True(WaitFor(Function() main.RichTextBox1.Text = "Wedge 42."), main.RichTextBox1.Text)
        ' What SendKeys refuses (Mono refuses {(}) is said in a message, and what arrives is still shown.
        main.CheckBox2.Checked = True
        SendFar("(42)")
        ' Dialogs closes the message about the refused "(" while WaitFor pumps messages.
        Dialogs(Sub() WaitFor(Function() main.rtb2.Text = "(42)"))
        Assert.Equal("(42)", main.rtb2.Text)
    End Sub

    <Fact> Sub ClearDataStartsAfresh()
        main = StartBehindGate()
        main.CheckBox2.Checked = True
        Connect(main, "9600,N,8,1")
        SendFar("A")
        Assert.True(WaitFor(Function() main.rtb1.Text = "(65)"))
        main.Button1.PerformClick()
        ' Clear Data empties both boxes, so the next byte shows alone, not appended.
        Assert.Equal("", main.rtb1.Text & main.rtb2.Text)
        SendFar("B")
        Assert.True(WaitFor(Function() main.rtb1.Text = "(66)"))
        Assert.Equal("B", main.rtb2.Text)
    End Sub

    <Fact> Sub TransmitSendsEachLineWithCodesAndCrLf()
        main = StartBehindGate()
        Connect(main, "9600,N,8,1")
        ' Length 0 makes one read enough, draining whatever the far end already holds.
        ReadFar(0)
        main.RichTextBox1.Text = "AB[13][10]" & vbLf & "CD" & vbLf & "E[66"
        Assert.Empty(Dialogs(AddressOf main.Button6.PerformClick))
        ' Traced: "AB[13][10]" sends AB, CR, LF and then the line's CrLf (6 bytes), "CD" plus CrLf
        ' makes 10, and "E[66" with no closing bracket sends only E plus CrLf, 13 in all.
        Assert.Equal("AB" & ControlChars.CrLf & ControlChars.CrLf & "CD" & ControlChars.CrLf & "E" & ControlChars.CrLf, ReadFar(13))
        main.RichTextBox1.Text = "[x]"
        ' A code that is not a number is named, in quotes, in a single message.
        Assert.Contains("""x""", MessageText(Dialogs(AddressOf main.Button6.PerformClick).Single()))
    End Sub

    <Fact> Sub AsciiChartListsCodesWithCharacters()
        main = StartBehindGate()
        ' The chart opens modally; Dialogs closes it and hands it back with its list already
        ' filled on load.
        Dim chart As ascii_chart = Dialogs(AddressOf main.Button4.PerformClick).Single()
        Assert.Contains("65 = A", chart.ListBox1.Items.Cast(Of String))
        Assert.Contains("13 = CR", chart.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact> Sub AboutShowsTheProgramsName()
        main = StartBehindGate()
        ' Passes only if About is shown with main as owner, since its label takes the owner's
        ' title.
        Dim about As AboutForm = Dialogs(AddressOf main.MenuItem2.PerformClick).Single()
        Assert.Contains(main.Text, about.Label1.Text)
    End Sub

    <Fact> Sub ExitClosesThePortAndSavesTheSettings()
        main = StartBehindGate()
        Connect(main, "4800,N,8,1")
        main.MenuItem3.PerformClick()
        Assert.True(main.IsDisposed)
        Assert.False(main.AxNETComm1.PortOpen)
        ' Exit must close the port, dispose the form and store the settings in use.
        Assert.Equal("4800,N,8,1", Registry.LocalMachine.OpenSubKey("Software\TORVEZA\").GetValue("fullbaud"))
    End Sub

    <Fact> Sub DonateHandsThePageToTheBrowser()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' A script earlier on PATH stands in for the browser and writes its arguments to a file.
        File.WriteAllText(folder & "/Iexplore.exe", "#!/bin/sh" & vbLf & "echo ""$@"" > " & folder & "/opened" & vbLf)
        Process.Start("chmod", "+x " & folder & "/Iexplore.exe").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        main = StartBehindGate()
        main.Button7.PerformClick()
        ' The file may exist before echo has written to it, so an empty file is waited past.
        Assert.True(WaitFor(Function() File.Exists(folder & "/opened") AndAlso File.ReadAllText(folder & "/opened") <> ""))
        Assert.Equal("http://www.vendor.example/rs-232_monitor.htm" & vbLf, File.ReadAllText(folder & "/opened"))
    End Sub

    <Fact> Sub ExecuteNonQueryReportsAStatementThatFails()
        ' The failing statement must be reported in one modal box and not thrown, or Dialogs would
        ' return no box.
        Assert.StartsWith("Error in Function:ExecuteNonQuery", MessageText(Dialogs(Sub() ExecuteNonQuery("DELETE FROM items")).Single()))
    End Sub
End Class
