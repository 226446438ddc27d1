''' <summary>
''' Holds the program's shared state and helpers: data-file paths beside the executable,
''' configuration defaults, and the master password. The password sits in a private field that
''' callers read raw through GetRealAppPass or wrapped in constant text through GetAppPass.
''' SaveLogAttempt and ReadLogAttempt work as a pair over the log file, and both derive their key
''' from the current length of the password file. Other helpers set the clipboard, add entries to
''' the shared clsPass collection, generate eight-character passwords and guess whether text is a
''' URL.
''' </summary>
Public Module modPasswords

    ''' <summary>
    ''' Every path is built once, when the module loads, from the application base directory, so all
    ''' data files live beside the executable.
    ''' </summary>
    Public NombreArchivoBackup As String = AppDomain.CurrentDomain.BaseDirectory & "pass.bak"
    Public NombreArchivo As String = AppDomain.CurrentDomain.BaseDirectory & "pass.dat"
    Public NombreArchivoToDo As String = AppDomain.CurrentDomain.BaseDirectory & "todo.dat"

    Public NombreArchivoConfig As String = AppDomain.CurrentDomain.BaseDirectory & "config.dat"
    Public logFile As String = AppDomain.CurrentDomain.BaseDirectory & "log.dat"
    Public languageFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "lang")
    Public language As String = "English"

    Public ConfigCloseAfterGrabbingPassword As Integer = 0
    Public ConfigCleanClipboardAfterGrabbingPassword As Integer = 0
    Public ConfigAlwaysOnTop As Integer = 1
    Public ConfigFirstTimeDoubleClick As Integer = 1
    Public ConfigFirstTimeToDo As Integer = 1
    Public ConfigDoubleClickBehavior As Integer = 1

    ''' <summary>
    ''' Changed only through SetAppPass. Until then it is Nothing, so GetAppPass returns just the
    ''' two wrapper constants joined together.
    ''' </summary>
    Private AppPass As String
    Private Const PrePassGarbageOld As String = "98yrgAsfdxvcs"
    Private Const PostPassGarbageOld As String = "ASBdsba97y4rn"
    Private Const PrePassGarbageUnicode As String = "象形字43e字"
    Private Const PostPassGarbageUnicode As String = "字指事"
    Public Const ProgramName As String = "Password.NET"
    Public Const VersionNumber As String = "1.70"

    Public Function SetClipboardText(ByVal txt As String) As Boolean
        Try
            ' Len of Nothing is 0, so a null or empty string clears the clipboard instead of
            ' setting it. Any clipboard exception makes the result False.
            If (Len(txt) > 0) Then
                Clipboard.SetText(txt)
            Else
                Clipboard.Clear()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function GetAppPass(ByVal isUnicode As Boolean) As String
        ' The flag only chooses which pair of constant wrappers surrounds the password.
        If isUnicode Then
            Return (PrePassGarbageUnicode & AppPass & PostPassGarbageUnicode)
        End If

        Return (PrePassGarbageOld & AppPass & PostPassGarbageOld)
    End Function

    Public Function GetRealAppPass() As String
        Return AppPass
    End Function

    Public Sub SetAppPass(ByVal newPass As String)
        AppPass = newPass
    End Sub

    Public Function AgregaPassword(ByVal cPass As clsPass) As Boolean
        Try
            ' The collection key comes from GetKey, so adding a second entry with an existing key
            ' throws and returns False rather than replacing the first.
            clsPass.colPasswords.Add(cPass, cPass.GetKey)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub SaveLogAttempt(ByVal attemptPass As String)
        If (Not IO.File.Exists(NombreArchivo)) Then Exit Sub

        Dim streamW As IO.StreamWriter
        Dim passFileText As String = IO.File.ReadAllText(NombreArchivo)
        ' The log key is the character count of the password file text, so a 512-character file
        ' gives the key "512". ReadLogAttempt derives the key the same way, so both see the same
        ' key only while that length is unchanged.
        Dim passLen As String = CStr(Len(passFileText))
        Dim fileKryptic As New Kryptic.Kryptic

        ' True opens the log in append mode, so each attempt adds four encrypted lines after the
        ' earlier ones.
        streamW = New IO.StreamWriter(logFile, True)

        streamW.WriteLine(fileKryptic.Encrypt("Time: " & Now.ToString & vbNewLine, passLen))
        streamW.WriteLine(fileKryptic.Encrypt("Computer name: " & My.Computer.Name & vbNewLine, passLen))
        streamW.WriteLine(fileKryptic.Encrypt("Used password: " & attemptPass & vbNewLine, passLen))
        streamW.WriteLine(fileKryptic.Encrypt("_____________________________" & vbNewLine, passLen))

        streamW.Close()

    End Sub

    Public Function ReadLogAttempt() As String
        Dim textoDescifrado As String = ""
        If (Not IO.File.Exists(logFile)) Then Return ""
        If (Not IO.File.Exists(NombreArchivo)) Then Return ""

        Dim streamR As IO.StreamReader
        Dim passFileText As String = IO.File.ReadAllText(NombreArchivo)
        Dim passLen As String = CStr(Len(passFileText))

        streamR = New IO.StreamReader(logFile)
        Dim fileKryptic As New Kryptic.Kryptic

        While Not streamR.EndOfStream
            ' Each line is decrypted on its own and appended. The newline that each field carried
            ' before encryption brings back the line breaks.
            textoDescifrado = textoDescifrado & fileKryptic.Decrypt(streamR.ReadLine(), passLen)
        End While

        streamR.Close()
        Return textoDescifrado

    End Function

    ''' <summary>
    ''' Random Password generator
    ''' </summary>
    ''' <returns>A string</returns>
    Public Function RandomPassword() As String
        Dim clave As String = ""
        Dim i As Integer = 0
        Dim car As Integer = 0

        Using rng As New Security.Cryptography.RNGCryptoServiceProvider
            Dim buffer(0) As Byte
            For i = 1 To 8
                Do
                    rng.GetBytes(buffer)
                Loop While buffer(0) >= 240
                ' Gives codes 65 to 124, 'A' through '|', which include the punctuation between
                ' the two letter ranges. For example, byte 200 gives 200 mod 60 = 20, which is
                ' code 85, 'U'.
                car = (buffer(0) Mod 60) + 65
                clave = clave & Chr(car)
            Next
        End Using

        Return clave
    End Function

    Public Function EsURL(ByVal txt As String) As Boolean
        Try
            If (Len(txt) = 0) Then
                Return False
            End If

            ' An at-sign rules out a URL before any other test, so text that contains both "@" and
            ' "www" still returns False.
            If InStr(txt, "@") > 0 Then Return False
            If InStr(txt, "www") > 0 Then Return True
            If InStr(txt, "http") > 0 Then Return True
            ' Only a dot strictly between the first and last characters counts, so "a.b" passes
            ' and ".com" does not. For one-character text Mid gets a length of -1 and throws, and
            ' the Catch turns that into False.
            If InStr(Mid(txt, 2, Len(txt) - 2), ".") Then Return True

            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

End Module
