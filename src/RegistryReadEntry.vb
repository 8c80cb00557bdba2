Imports Microsoft.Win32
Imports Scripting

Public Class RegistryReadEntry
    Dim thisRegKeyLength As Integer = 8
    Dim thisRegNumber As String
    Dim thisDaysLeft As Integer

    ''' <summary>
    ''' Reads InitDate under its own key and counts calendar days from it to now. A missing or
    ''' unparsable value lands in the Catch and gives 0, and a future date gives a negative count.
    ''' </summary>
    Private Function GetDaysUsed() As Integer
        Dim thisInitDate As Date
        Try
            thisInitDate = CDate(GetRegValue(RegistryHive.LocalMachine, _
                "SOFTWARE\MyCompany\MySoftware\", "InitDate"))

            GetDaysUsed = DateDiff(DateInterval.Day, thisInitDate, Now)
        Catch ex As Exception
            'Error - Registry entry probably doesn't exist
            GetDaysUsed = 0
        End Try
    End Function


    Sub GenerateRegistrationKey(ByVal inName As String)
    End Sub

    ''' <summary>
    ''' Runs GenerateRegistrationKey first, then compares inRegCode with the first thisRegKeyLength
    ''' (8) characters of thisRegNumber, so the result depends on what that call leaves in the
    ''' field.
    ''' </summary>
    Function CheckForValidRegistrationKey(ByVal inRegCode As String, _
            ByVal inName As String) As Boolean
        Dim thiscode As String

        GenerateRegistrationKey(inName)

        thiscode = Microsoft.VisualBasic.Left(thisRegNumber, thisRegKeyLength)

        If inRegCode = thiscode Then
            CheckForValidRegistrationKey = True
        Else
            CheckForValidRegistrationKey = False
        End If
    End Function

    ''' <summary>
    ''' A missing key or value makes GetRegValue return Nothing, which VB's = treats as equal to "",
    ''' so both count as not run. Any non-empty "fruit" value, whether or not it passed the key
    ''' check, counts as run.
    ''' </summary>
    Public Function CheckIfRunBefore() As Boolean

        If GetRegValue(RegistryHive.LocalMachine, _
                "SOFTWARE\LBS\", "fruit") = "" Then
            CheckIfRunBefore = False
        Else
            CheckIfRunBefore = True
        End If
    End Function

    ''' <summary>
    ''' Maps the hive enum to its root key and opens the subkey read-only. A missing key or value,
    ''' or any exception, leaves the return value as Nothing.
    ''' </summary>
    Function GetRegValue(ByVal thisHive As Microsoft.Win32.RegistryHive, _
            ByVal thisKey As String, _
  ByVal thisValueName As String) As String
        Dim thisparentKey As RegistryKey
        Dim thisOpenKey As RegistryKey
        Select Case thisHive
            Case RegistryHive.ClassesRoot
                thisparentKey = Registry.ClassesRoot
            Case RegistryHive.CurrentConfig
                thisparentKey = Registry.CurrentConfig
            Case RegistryHive.CurrentUser
                thisparentKey = Registry.CurrentUser
            Case RegistryHive.DynData
                thisparentKey = Registry.DynData
            Case RegistryHive.LocalMachine
                thisparentKey = Registry.LocalMachine
            Case RegistryHive.PerformanceData
                thisparentKey = Registry.PerformanceData
            Case RegistryHive.Users
                thisparentKey = Registry.Users
        End Select
        Try
            ' A hive outside the cases above leaves thisparentKey as Nothing, and the exception
            ' raised here is swallowed by the Catch.
            thisOpenKey = thisparentKey.OpenSubKey(thisKey)
            If Not thisOpenKey Is Nothing Then
                GetRegValue = CStr(thisOpenKey.GetValue(thisValueName))
            End If
        Catch ex As Exception
            'Error - return value default = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Opens the subkey writable, creating it if absent, and then sets the value. Writing under
    ''' LocalMachine normally needs administrator rights, and such a failure is caught.
    ''' </summary>
    Function WriteToRegistry(ByVal thisParentKeyHive As Microsoft.Win32.RegistryHive, _
      ByVal thisSubKeyName As String, _
  ByVal thisValueName As String, _
          ByVal thisValue As Object) As Boolean
        Dim thisparentKey As RegistryKey
        Dim thisOpenKey As RegistryKey
        Try

            Select Case thisParentKeyHive
                Case RegistryHive.ClassesRoot
                    thisparentKey = Registry.ClassesRoot
                Case RegistryHive.CurrentConfig
                    thisparentKey = Registry.CurrentConfig
                Case RegistryHive.CurrentUser
                    thisparentKey = Registry.CurrentUser
                Case RegistryHive.DynData
                    thisparentKey = Registry.DynData
                Case RegistryHive.LocalMachine
                    thisparentKey = Registry.LocalMachine
                Case RegistryHive.PerformanceData
                    thisparentKey = Registry.PerformanceData
                Case RegistryHive.Users
                    thisparentKey = Registry.Users
            End Select
            thisOpenKey = thisparentKey.OpenSubKey(thisSubKeyName, True)
            If thisOpenKey Is Nothing Then
                thisOpenKey = thisparentKey.CreateSubKey(thisSubKeyName)
            End If
            thisOpenKey.SetValue(thisValueName, thisValue)
            WriteToRegistry = True
        Catch ex As Exception
            WriteToRegistry = False
        End Try
        ' This assignment runs after both paths, so the function returns True whether or not the
        ' write succeeded.
        WriteToRegistry = True
    End Function

    ''' <summary>
    ''' Drives are visited in the order the FileSystemObject yields them. The loop stops at the
    ''' first drive with letter C and returns its serial number with its sign unchanged; with no C
    ''' drive the result is Nothing.
    ''' </summary>
    Public Function driveserial() As String
        Dim drive As Drive
        Dim fso As New Scripting.FileSystemObject
        Dim strBuf As New Text.StringBuilder
        For Each drive In fso.Drives
            strBuf.Append(drive.DriveLetter & ":" & vbCrLf & _
                "  Type:            " & drive.DriveType.ToString & vbCrLf)
            If drive.IsReady Then
                strBuf.Append( _
                 "  File System:     " & drive.FileSystem & vbCrLf & _
                 "  Free Space:      " & drive.FreeSpace & vbCrLf & _
                 "  Total Size:      " & drive.TotalSize & vbCrLf & _
                 "  Volume Name:     " & drive.VolumeName & vbCrLf & _
                 "  Serial Number:   " & drive.SerialNumber & vbCrLf & _
                 "--------------------" & vbCrLf)
            Else
                strBuf.Append("  Not ready" & vbCrLf & _
                              "--------------------" & vbCrLf)
            End If

            If drive.DriveLetter = "C" Then
                Return drive.SerialNumber
            End If
        Next

    End Function

End Class
