Imports System
Imports System.Data
Imports System.Data.Odbc
Imports Scripting
Imports System.Text
Imports Microsoft.Win32

Module SharedGlobals

    Public Const vbCrLf As String = ControlChars.CrLf
    Public strDSN As String = "Order System"
    Public strUID As String = "OrderSystem"
    Public strPwd As String = "<db-password>"
    Public strDatabaseName As String = "Order System"
    Public licensenumber As Integer
    Public users As Integer
    Public applicationPath As String = Application.StartupPath
    ''' <summary>
    ''' Built once when the module is first used, pointing the Access ODBC driver at items.mdb in
    ''' the startup folder.
    ''' </summary>
    Public ConnString As String = "DRIVER={Microsoft Access Driver (*.mdb)};DBQ=" & applicationPath & "\items.mdb"

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a '...' SQL literal, so O'Brien
    ''' becomes O''Brien. A Nothing input throws.
    ''' </summary>
    Function HandleSingleQuotes(ByVal strInput As String) As String
        strInput = strInput.Replace("'", "''") 'SQL escape quote is 2 quotes
        Return strInput
    End Function

    ''' <summary>
    ''' The query must return columns NameDesc and KeyCode. If openDataSet returned Nothing, the
    ''' Tables access fails and control jumps to err.
    ''' </summary>
    Sub FillComboBox(ByVal mySelectQuery As String, ByVal myComboBox As ComboBox)
        On Error GoTo err

        Dim myDs As DataSet
        myDs = openDataSet(mySelectQuery)

        Dim myDT As DataTable
        ' Fill names its first result table "Table", and this lookup finds it because name lookup
        ' in a DataTableCollection ignores case when only one table matches.
        myDT = myDs.Tables("table")

        myComboBox.DataSource = myDT
        myComboBox.DisplayMember = "NameDesc"
        myComboBox.ValueMember = "KeyCode"

        ' Resume Next lets an empty result pass, since selecting index 0 in an empty list throws.
        On Error Resume Next
        myComboBox.SelectedIndex = 0
        Exit Sub

err:
        MsgBox("Error in Function:FillComboBox" & vbCrLf & _
            Err.Description)
    End Sub

    ''' <summary>
    ''' Fill opens and closes the connection itself. On any error the user sees a message and the
    ''' caller gets Nothing, which the caller must check for.
    ''' </summary>
    Function openDataSet(ByVal strSQL As String) As DataSet


        On Error GoTo err
        Dim myConnection As OdbcConnection
        myConnection = New OdbcConnection(ConnString)

        Dim myAdapter As Odbc.OdbcDataAdapter
        myAdapter = New OdbcDataAdapter(strSQL, myConnection)


        Dim myDs As DataSet
        myDs = New DataSet

        myAdapter.Fill(myDs)

        myAdapter = Nothing
        myConnection.Close()
        Return myDs

err:
        MsgBox("Error in Function:OpenDataset" & vbCrLf & _
            Err.Description & Err.Number)
        Return Nothing
    End Function

    Public Sub ExecuteNonQuery(ByVal strSQL As String)
        On Error GoTo err
        Dim myConnection As OdbcConnection
        myConnection = New OdbcConnection(ConnString)

        Dim myCommand As OdbcCommand
        myCommand = New OdbcCommand(strSQL, myConnection)

        myConnection.Open()
        myCommand.ExecuteNonQuery()
        myConnection.Close()
        Return


err:
        ' The connection is only created in the first statement, so it can still be Nothing if
        ' that statement failed.
        If Not myConnection Is Nothing Then myConnection.Close()
        MsgBox("Error in Function:ExecuteNonQuery" & vbCrLf & _
            Err.Description & Err.Number)
    End Sub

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
                ' Negative serials are flipped positive, so -123456 becomes 123456, and the number
                ' is then converted to the String result.
                If drive.SerialNumber < 0 Then
                    Return drive.SerialNumber * -1
                Else
                    Return drive.SerialNumber
                End If
            End If
        Next

    End Function
    ''' <summary>
    ''' Keeps only characters with codes 48–57, the digits 0–9, so "A1-B2" gives "12". An empty or
    ''' Nothing input skips the loop and returns Nothing, which compares equal to "".
    ''' </summary>
    Public Function Removeletters(ByVal str As String) As String
        Dim leng As Integer = Len(str)
        For I As Integer = 1 To leng
            Dim chr As String = Mid(str, I, 1)
            Dim dig As Integer = Asc(chr)
            If dig > 57 Or dig < 48 Then
                chr = "" 'Remove non digits
            End If
            Removeletters &= chr
        Next
    End Function
End Module
