''' <summary>
''' Decides at startup whether the program runs registered or in trial mode. RegistrationCheck reads
''' a name, a key and a check value from a key file, validates them with ValidateKey and sets the
''' shared Registered, RegisteredTo and RegisteredKey fields. CreateKey writes such a file.
''' PiratedKeyCheck relies on RegistrationCheck having run first: it asks the activation web service
''' to confirm a registered key and reverts to trial mode if the service does not pass it.
''' </summary>
Module modRegistration
    Public Const ProductCode As String = "MZM1"
    Public Const RegistrationAlgorithmNumber As Integer = 2112
    Public Registered As Boolean
    Public RegisteredTo As String
    Public RegisteredKey As Integer

    Public KeyFilePath As String = Application.StartupPath & "\RegKey.txt"

    Public Sub RegistrationCheck()
        Dim temp As String
        Dim tempDate As Date
        Dim HD As String    '' hidden date check
        Dim RegKey As String
        Dim tempKey As Integer

        temp = ""
        HD = ""
        RegKey = ""

        '' check for file and grab contents if exists
        Try
            If System.IO.File.Exists(KeyFilePath) Then
                FileOpen(1, KeyFilePath, OpenMode.Input)
                Input(1, temp)
                Input(1, RegKey)
                Input(1, HD)
                FileClose(1)
                ''''
                tempKey = CInt(Val(RegKey))
                tempDate = System.IO.File.GetCreationTime(KeyFilePath)
                ' The stored check value must equal DayOfYear*1967 + Millisecond*77 of the file's
                ' creation time, so a file with a different creation time fails; for example, day
                ' 10 at 500 ms gives 19670+38500=58170.
                If Val(HD) = ((tempDate.DayOfYear * 1967) + (tempDate.Millisecond * 77)) Then
                    ''pass
                Else
                    ''fail
                    temp = "None"
                    tempKey = 0
                End If
            Else
                ''fail
                temp = "None"
                tempKey = 0
            End If
        Catch e As Exception
            ''fail
            temp = "None"
            tempKey = 0
        End Try

        temp = Trim(CStr(temp))

        ' Every failure path above sets the key to 0, which ValidateKey always rejects, so those
        ' cases end in trial mode.
        If ValidateKey(temp, tempKey) = True Then
            Registered = True
            RegisteredTo = temp
            RegisteredKey = tempKey
        Else
            Registered = False
            RegisteredTo = "Trial Mode"
            RegisteredKey = 0
        End If

    End Sub

    Public Function ValidateKey(ByVal Name As String, ByVal Key As Integer) As Boolean
        Dim test As Integer

        Name = Trim(CStr(Name))
        ''test for invalid data
        If Name = "" Or Name Is Nothing Or Key = Nothing Or Key = 0 Then
            ValidateKey = False
            Exit Function
        End If

        ''------
        test = 0
        ' The check sums the character codes of the trimmed name; for example, "AB" gives
        ' 65+66=131, so its valid key is 131*2112+12151967=12428639.
        For i As Integer = 1 To Len(CStr(Name))
            test = test + Asc(CStr(Mid(Name, i, 1)))
        Next i

        If Key = ((test * RegistrationAlgorithmNumber) + 12151967) Then
            ValidateKey = True
        Else
            ValidateKey = False
        End If

    End Function

    Public Function CreateKey(ByVal Name As String, ByVal Key As Integer) As Boolean
        Dim HD As Date
        Try
            ''delete existing file
            If System.IO.File.Exists(KeyFilePath) Then
                System.IO.File.Delete(KeyFilePath)
            End If

            ' An empty file is created and closed first so its creation time can be read and
            ' stamped into the check value written by the second open.
            FileOpen(1, KeyFilePath, OpenMode.Output, OpenAccess.Write)
            FileClose(1)  ''create file

            ''writing to file must be done in seperate step
            HD = System.IO.File.GetCreationTime(KeyFilePath)

            FileOpen(1, KeyFilePath, OpenMode.Output, OpenAccess.Write)
            Write(1, Name)
            Write(1, Key.ToString)
            ' Trim removes the leading space that Str puts before a positive number.
            Write(1, Trim(Str((HD.DayOfYear * 1967) + (HD.Millisecond * 77))))
            FileClose(1)

            CreateKey = True
        Catch e As Exception
            CreateKey = False
        End Try
    End Function

    Public Sub PiratedKeyCheck()
        Dim result As String
        If Not Registered Then Exit Sub
        Try
            Dim activate As New com.galriro.activation.Activation
            activate.Timeout = 2000
            result = activate.CheckRegistration(ProductCode, RegisteredTo, CType(RegisteredKey, String))
        Catch ex As Exception
            Exit Sub
        End Try

        ' Any reply other than Pass also deletes the key file, so the next RegistrationCheck
        ' starts in trial mode as well.
        If result <> "Pass" Then
            System.IO.File.Delete(KeyFilePath)
            Registered = False
            RegisteredTo = "Trial Mode"
        End If
    End Sub

End Module
