' Stand-in for the Scripting runtime's FileSystemObject (scrrun.dll), which needs COM. It lists this
' machine's file systems through System.IO.DriveInfo; the one mounted at "/" stands for drive C, the
' others follow from D. A serial number is the file system's ID as stat -f shows it, low 32 bits.
Namespace Scripting
    Public Class FileSystemObject
        Public ReadOnly Property Drives() As Collections.Generic.List(Of Drive)
            Get
                Drives = New Collections.Generic.List(Of Drive)
                Drives.Add(New Drive(New DriveInfo("/"), "C"))
                For Each info As DriveInfo In DriveInfo.GetDrives()
                    If info.Name <> "/" And Drives.Count < 24 Then
                        Drives.Add(New Drive(info, Chr(Asc("C") + Drives.Count)))
                    End If
                Next
            End Get
        End Property
    End Class

    Public Class Drive
        Dim info As DriveInfo
        Public ReadOnly DriveLetter As String

        Public Sub New(ByVal info As DriveInfo, ByVal letter As String)
            Me.info = info
            DriveLetter = letter
        End Sub

        ''' <summary>
        ''' Gives System.IO.DriveType, whose numbers run one above the Scripting runtime's for the
        ''' same kind (Fixed is 3 here and 2 there), and which adds NoRootDirectory.
        ''' </summary>
        Public ReadOnly Property DriveType() As DriveType
            Get
                Return info.DriveType
            End Get
        End Property

        Public ReadOnly Property IsReady() As Boolean
            Get
                Return info.IsReady
            End Get
        End Property

        Public ReadOnly Property FileSystem() As String
            Get
                Return info.DriveFormat
            End Get
        End Property

        Public ReadOnly Property FreeSpace() As Long
            Get
                Return info.AvailableFreeSpace
            End Get
        End Property

        Public ReadOnly Property TotalSize() As Long
            Get
                Return info.TotalSize
            End Get
        End Property

        Public ReadOnly Property VolumeName() As String
            Get
                Return info.VolumeLabel
            End Get
        End Property

        Public ReadOnly Property SerialNumber() As Integer
            Get
                Dim stat As Process = Process.Start(New ProcessStartInfo("stat", "-f -c %i " & info.Name) _
                    With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim fsid As String = stat.StandardOutput.ReadToEnd().Trim()
                stat.WaitForExit()
                Return Convert.ToInt32(Right(fsid, 8), 16)
            End Get
        End Property
    End Class
End Namespace
