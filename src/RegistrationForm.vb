Imports Microsoft.win32

Public Class RegistrationForm


    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' The entered text is stored under "fruit" before it is checked, so it stays there even when
    ''' the check fails. The value is then read back and compared with a number derived from the C
    ''' drive serial.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim newreg As New RegistryReadEntry

        newreg.WriteToRegistry(Microsoft.Win32.RegistryHive.LocalMachine, "Software\LBS\", "fruit", txtreg.Text)

        Dim serialnumber As String
        Dim encryptedserial As Integer
        Dim regentry As String
        Dim regentrynumbers As String

        serialnumber = Removeletters(driveserial)
        encryptedserial = serialnumber
        ' The serial is integer-divided by 3 and then offset, so a serial of 1234567 gives 411522
        ' + 12345 = 423867. The key passes when its digits, with any letters ignored, form that
        ' number.
        encryptedserial = (encryptedserial \ 3) + 12345

        regentry = newreg.GetRegValue(Microsoft.Win32.RegistryHive.LocalMachine, "SOFTWARE\LBS\", "fruit")
        regentrynumbers = Removeletters(regentry)
        ' OrElse keeps CInt away from an empty digit string, but a key with more digits than an
        ' Integer can hold makes CInt throw.
        If regentrynumbers = "" OrElse encryptedserial <> CInt(Removeletters(regentrynumbers)) Then
            MsgBox("Invalid Key Error 1X" & encryptedserial * 2.6 & "LX")
        Else
            MsgBox("Thank You. Please Restart Program")
            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Seeds "salad" once if it is missing. It then turns the third and fourth characters of that
    ''' value into a number and shows the character with that code; CInt throws if those two
    ''' characters are not numeric.
    ''' </summary>
    Private Sub reg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim newreg As New RegistryReadEntry
        Label4.Text = driveserial()
        If newreg.GetRegValue(Microsoft.Win32.RegistryHive.LocalMachine, "SOFTWARE\LBS\", "salad") = "" Then
            newreg.WriteToRegistry(Microsoft.Win32.RegistryHive.LocalMachine, "Software\LBS\", "salad", "R349G123FFK46")


        End If
        Dim num1 As String
        Dim numbers As String
        Dim chars1 As String
        numbers = newreg.GetRegValue(Microsoft.Win32.RegistryHive.LocalMachine, "SOFTWARE\LBS\", "salad")
        num1 = Mid(numbers, 3, 2)
        chars1 = Chr(CInt(num1))
        lbllicenses.Text = chars1
    End Sub


    ''' <summary>
    ''' End stops the whole application, so any close of this form, including the one after a
    ''' successful key, exits the program.
    ''' </summary>
    Private Sub reg_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        End
    End Sub

    Private Sub lbllicenses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbllicenses.Click

    End Sub


End Class
