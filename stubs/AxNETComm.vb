' Stand-in for the NETComm ActiveX serial-port control (NETComm.ocx and its .NET wrapper), which
' needs COM. It works the real port: port n is the device file that the environment variable COMn
' names, else /dev/ttyS(n-1); stty sets the line, a FileStream reads and writes it.
Namespace NETCommOCX
    Public Enum NETCommConstants
        comNone = 0
        comXOnXoff = 1
        comEvReceive = 2
    End Enum
End Namespace

Namespace AxNETCommOCX
    Public Class AxNETComm
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event OnComm(ByVal sender As Object, ByVal e As EventArgs)
        Public OcxState As AxHost.State
        Public CommPort As Short = 1
        Public Settings As String = "9600,N,8,1"
        Public Handshaking As NETCommOCX.NETCommConstants
        Public CommEvent As NETCommOCX.NETCommConstants
        Dim port As FileStream
        Dim received As String = ""
        Dim latin1 As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
        Dim WithEvents poll As New Timer With {.Interval = 50}

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Property PortOpen() As Boolean
            Get
                Return Not port Is Nothing
            End Get
            Set(ByVal value As Boolean)
                If value = PortOpen Then
                    Throw New InvalidOperationException("Port already " & IIf(value, "open", "closed"))
                End If
                If value Then
                    port = OpenDevice()
                Else
                    port.Close()
                    port = Nothing
                End If
                poll.Enabled = value
            End Set
        End Property

        ' What came in since the last read, one character per byte.
        Public ReadOnly Property InputData() As Object
            Get
                InputData = received
                received = ""
            End Get
        End Property

        Public WriteOnly Property Output() As Object
            Set(ByVal value As Object)
                If port Is Nothing Then
                    Throw New InvalidOperationException("Port is closed")
                End If
                Dim bytes() As Byte = latin1.GetBytes(CStr(value))
                port.Write(bytes, 0, bytes.Length)
                port.Flush()
            End Set
        End Property

        ' "9600,N,8,1": baud, parity N/E/O, data bits 5 to 8, stop bits 1 or 2, applied with stty;
        ' min 0 time 0 lets a read return at once when nothing has arrived.
        Private Function OpenDevice() As FileStream
            If Not System.Text.RegularExpressions.Regex.IsMatch(Settings, "^\d+,[NEOneo],[5-8],[12]$") Then
                Throw New ArgumentException("Invalid settings " & Settings)
            End If
            Dim parts() As String = Split(Settings, ",")
            Dim device As String = Environment.GetEnvironmentVariable("COM" & CommPort)
            If device = "" Then
                device = "/dev/ttyS" & (CommPort - 1)
            End If
            Dim stty As Process = Process.Start(New ProcessStartInfo("stty", "-F " & device & " raw -echo min 0 time 0 " _
                & parts(0) & " cs" & parts(2) & " " & Split("-parenb|parenb -parodd|parenb parodd", "|")("NEO".IndexOf(UCase(parts(1)))) _
                & IIf(parts(3) = "2", " cstopb", " -cstopb") _
                & IIf(Handshaking = NETCommOCX.NETCommConstants.comXOnXoff, " ixon ixoff", " -ixon -ixoff")) _
                With {.UseShellExecute = False, .RedirectStandardError = True})
            Dim errors As String = stty.StandardError.ReadToEnd()
            stty.WaitForExit()
            If stty.ExitCode <> 0 Then
                Throw New IOException("Cannot open COM" & CommPort & " (" & device & "): " & errors)
            End If
            Return New FileStream(device, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        End Function

        ' Runs on the form's thread, so OnComm is raised there.
        Private Sub poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles poll.Tick
            Dim buffer(4095) As Byte
            Dim count As Integer = port.Read(buffer, 0, buffer.Length)
            If count > 0 Then
                received = received & latin1.GetString(buffer, 0, count)
                CommEvent = NETCommOCX.NETCommConstants.comEvReceive
                RaiseEvent OnComm(Me, EventArgs.Empty)
            End If
        End Sub
    End Class
End Namespace
