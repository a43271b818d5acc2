''' <summary>
''' Loads and rewrites the encrypted settings file SS-System.txt in the startup folder. The file
''' holds three lines joined by line feeds: a license line, a user name line and a comma-joined
''' profile line. On load the file is decrypted and split so the current license and user name can
''' be shown. Saving validates the input, rebuilds all three lines and encrypts them back over the
''' file, so the layout written by saveButton_Click must match what the load handler splits.
''' </summary>
Public Class enterLicenseForm
    Dim decryptedText As String
    Dim systemInfo() As String
    Dim profileString As String
    Private Sub enterLicenseForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo Errorhandler
        
        ReDim systemInfo(1)
        Dim textReader As IO.TextReader = New IO.StreamReader(Application.StartupPath & "\" & "SS-System.txt")
        Me.decryptedText = decrypt(textReader.ReadToEnd())
        textReader.Close()

        systemInfo = Split(decryptedText, vbLf)
        licenseText.Text = ""
        Dim aArray() As String = Split(UCase(systemInfo(0)), "LICENSE: ")
        ' Exactly two parts means the marker occurs once; otherwise loading stops before the user
        ' name is filled in.
        If UBound(aArray) <> 1 Then
            MsgBox("Wrong License.")
            Exit Sub
        End If
        ' Shows the license variable, not the text parsed from the file.
        currentLicense.Text = license
        aArray = Split(systemInfo(1), "UserName: ")
        ' Taking the last element means a line without the marker is shown whole as the user name.
        nameText.Text = aArray(UBound(aArray))

        Exit Sub
Errorhandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    Private Sub saveButton_Click(sender As Object, e As EventArgs) Handles saveButton.Click
        On Error GoTo Errorhandler
        
        nameText.Text = Trim(nameText.Text)
        If Len(nameText.Text) = 0 Then
            MsgBox("User Name is blank")
            Exit Sub
        End If

        licenseText.Text = Trim(UCase(licenseText.Text))
        If Len(licenseText.Text) > 0 Then
            ' The fixed key is accepted without checkLicense and marks the copy as an evaluation;
            ' any other key must pass checkLicense.
            If licenseText.Text = "SS-9999-9999" Or checkLicense(licenseText.Text) Then
                license = licenseText.Text
                If license <> "SS-9999-9999" Then
                    evaluationCopy = False
                Else
                    evaluationCopy = True
                End If
            Else
                MsgBox("Invalid License, Not recorded.")
                Exit Sub
            End If
        Else
            ' With no new license entered, the one already shown is kept, so the user name can be
            ' changed on its own.
            license = currentLicense.Text
        End If

        profiles(0) = defaultDirectory
        profiles(1) = psv.graphPenWidth
        profiles(2) = psv.plotsPerPage
        profiles(3) = exportPath
        profiles(4) = psv.delimiterComboSelectedIndex
        profiles(5) = psv.spaceWidthSelectedIndex
        profiles(6) = psv.decimalComboSelectedIndex
        profiles(7) = psv.plotDataComboSelectedIndex
        profiles(8) = psv.scaleComboSelectedindex
        ' Comma join, for example "C:\a", "2" and "4" become "C:\a,2,4".
        profileString = profiles(0)
        Dim x As Integer
        For x = 1 To UBound(profiles)
            profileString = profileString & "," & profiles(x)
        Next

        ' Same order the load handler reads: license line, then user name line, then profiles.
        Dim systemInfoString As String = "License: " & license
        systemInfoString = systemInfoString & vbLf & "UserName: " & nameText.Text
        systemInfoString = systemInfoString & vbLf & profileString
        
        Dim encryptedText As String = encrypt(systemInfoString)
        ' False overwrites the file instead of appending to it.
        Dim str As New IO.StreamWriter(Application.StartupPath & "\" & "SS-System.txt", False)
        str.Write(encryptedText)
        str.Close()

        If Len(licenseText.Text) > 0 Then
            MsgBox("New License Info. recorded. You need to logout and re-login.")
        Else
            MsgBox("New License Info. recorded.")
        End If

        ' Yes opens the registration page with the license as a query parameter.
        Dim retVal As Integer = MsgBox("Do you want to register", MsgBoxStyle.YesNo)
        If retVal = MsgBoxResult.Yes Then
            Dim myProcess = Process.Start("http://www.welnoto.com/simsim/members.php?license=" & license)
        End If
        End
        Me.Close()
        Exit Sub
Errorhandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    Private Sub exitButton_Click(sender As Object, e As EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub

End Class
