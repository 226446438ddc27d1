Imports System.IO
Imports System.Text

Public Class clsPass

    ''' <summary>
    ''' Shared list of entries for the whole program. LoadPasswords replaces it with a new
    ''' Collection before anything else, so a missing file leaves it empty. SavePasswords writes
    ''' every item in it.
    ''' </summary>
    Public Shared colPasswords As New Collection

    Private Nombre As String
    Private Pass As String
    Private User As String
    Private Detail As String

    ''' <summary>
    ''' The user argument is optional and defaults to an empty string. The 1.2 loader passes an
    ''' empty string because that file layout has no user column.
    ''' </summary>
    Public Sub SetValores(ByVal _nombre As String, ByVal _pass As String, ByVal _detail As String, Optional ByVal _user As String = "")
        Nombre = _nombre
        Pass = _pass
        Detail = _detail
        User = _user
    End Sub

    ''' <summary>
    ''' Joins the name and the detail with a hyphen, so name "Mail" and detail "work" give
    ''' "Mail-work". Two entries with the same name and detail produce the same key.
    ''' </summary>
    Public Function GetKey() As String
        Return Nombre & "-" & Detail
    End Function

    Public Function GetNombre() As String
        Return Nombre
    End Function

    Public Function GetPassword() As String
        Return Pass
    End Function

    Public Function GetDetail() As String
        Return Detail
    End Function

    Public Function GetUser() As String
        Return User
    End Function

    ''' <summary>
    ''' The detail is appended only when it is non-empty. Len returns 0 for Nothing, so an entry
    ''' named "Bank" with no detail shows as "Bank", and one with detail "home" shows as "Bank -
    ''' home".
    ''' </summary>
    Public Overrides Function ToString() As String
        If Len(Detail) > 0 Then
            Return Nombre & " - " & Detail
        Else
            Return Nombre
        End If
    End Function
    ''' <summary>
    ''' Does a case-insensitive substring match against the name and the detail only; the password
    ''' and the user are never searched. An empty filter matches every entry, because Contains("")
    ''' is True.
    ''' </summary>
    Public Function ExistsOnFilter(ByVal filter As String) As Boolean
        Dim Encontrado As Boolean
        Dim minuscula As String
        Dim minusculadetail As String
        Dim minusculafilter As String
        minuscula = LCase(Nombre)
        minusculadetail = LCase(Detail)
        minusculafilter = LCase(filter)
        Encontrado = minuscula.Contains(minusculafilter)
        Encontrado = Encontrado Or minusculadetail.Contains(minusculafilter)

        Return Encontrado
    End Function
    ''' <summary>
    ''' Returns the text from position 26 onward, which is everything after the 25-character
    ''' "PasswordNetVersionNumber:" prefix checked in LoadPasswords. For example,
    ''' "PasswordNetVersionNumber:1.5" gives "1.5".
    ''' </summary>
    Public Shared Function GetFileVersion(ByVal txt As String) As String
        Return Mid(txt, 26)
    End Function
    ''' <summary>
    ''' Reads the password file line by line, using contador as the line step. A first line of "U"
    ''' selects the single encrypted block written by SavePasswords. Any other first line selects
    ''' the older layout, where each line is decrypted on its own. Both layouts end with a flat
    ''' collection of fields, which the version switch then splits into entries.
    ''' </summary>
    Public Shared Sub LoadPasswords()
        Dim n As Integer
        Dim i As Integer
        Dim fileKryptic As Kryptic.Kryptic
        Dim archivo As StreamReader
        Dim linea As String
        Dim col As Collection
        Dim contador As Integer
        Dim version As String
        Dim line As String
        Dim coltext As String
        Dim first_line As String
        Dim cifrado_utf8 As Boolean

        first_line = ""
        line = ""
        contador = 1
        version = "1.2"
        cifrado_utf8 = False

        colPasswords = New Collection
        Dim objPass As clsPass

        coltext = ""
        If Not File.Exists(NombreArchivo) Then
            Exit Sub
        End If

        fileKryptic = New Kryptic.Kryptic
        archivo = New StreamReader(NombreArchivo)
        col = New Collection
        linea = ""

        While Not (archivo.EndOfStream)
            If contador = 1 Then
                linea = archivo.ReadLine
                first_line = linea
                If linea = "U" Then
                    cifrado_utf8 = True
                Else
                    cifrado_utf8 = False
                End If
            ElseIf contador = 2 Then
                ' In the older layout this step reads no line. The first line itself is checked
                ' against the app password, and the next physical line is handled by step 3. In
                ' the "U" layout, every line after the first is appended to line with no separator
                ' and decrypted only after the loop.
                If cifrado_utf8 Then
                    line = line & archivo.ReadLine
                Else
                    ' The decrypted first line must equal the app password itself. On mismatch,
                    ' the attempt is logged, a message is shown, and End stops the application.
                    linea = fileKryptic.Decrypt(first_line, GetAppPass(cifrado_utf8))
                    If linea <> GetAppPass(cifrado_utf8) Then
                        SaveLogAttempt(GetRealAppPass)
                        MessageBox.Show(clsLanguage.GetValue("WrongPasswordMessage", "Wrong password"))
                        End
                    End If
                End If
            ElseIf contador = 3 Then
                If cifrado_utf8 Then
                    line = line & archivo.ReadLine
                Else
                    coltext = fileKryptic.Decrypt(archivo.ReadLine, GetAppPass(cifrado_utf8))
                    ' A decrypted line beginning with the 25-character header carries the version.
                    ' Without the header, the file is treated as version 1.2 and this line is kept
                    ' as the first data field.
                    If Left(coltext, 25) = "PasswordNetVersionNumber:" Then
                        version = GetFileVersion(coltext)
                    Else
                        version = "1.2"
                        col.Add(coltext)
                    End If
                End If
            Else
                If cifrado_utf8 Then
                    line = line & archivo.ReadLine
                Else
                    col.Add(fileKryptic.Decrypt(archivo.ReadLine, GetAppPass(cifrado_utf8)))
                End If

            End If
            contador += 1
        End While
        Dim descifrado As String
        If cifrado_utf8 Then
            ' The whole block is decrypted at once and split on the LineBreak separator. Item 1
            ' must be the app password and item 2 a numeric version. The count check comes first
            ' so that reading items 1 and 2 cannot fail on a short result. Both header items are
            ' then removed, leaving only data fields.
            descifrado = fileKryptic.DecryptUTF8(line, GetAppPass(cifrado_utf8))
            col = LinesToCol(descifrado, LineBreak)
            If col.Count < 2 Then
                SaveLogAttempt(GetRealAppPass)
                MessageBox.Show(clsLanguage.GetValue("WrongPasswordMessage", "Wrong password"))
                End
            End If
            If col.Item(1) <> GetAppPass(cifrado_utf8) Then
                SaveLogAttempt(GetRealAppPass)
                MessageBox.Show(clsLanguage.GetValue("WrongPasswordMessage", "Wrong password"))
                End
            End If
            version = col.Item(2)
            If IsNumeric(version) = False Then
                SaveLogAttempt(GetRealAppPass)
                MessageBox.Show(clsLanguage.GetValue("WrongPasswordMessage", "Wrong password"))
                End
            End If
            col.Remove(1)
            col.Remove(1)
            Beep()
        End If

        ' Fields are stored by column: all names, then all passwords, then all details, and for
        ' 1.3 and later all users, with n entries per column. For example, eight fields in version
        ' 1.70 give n = 2. Entry 1 takes items 1, 3, 5 and 7; entry 2 takes items 2, 4, 6 and 8.
        Select Case version
            Case "1.2"
                n = col.Count / 3
                For i = 1 To col.Count / 3
                    objPass = New clsPass
                    objPass.SetValores(col.Item(i), col.Item(i + n), col.Item(i + n * 2), "")
                    AgregaPassword(objPass)
                Next

            Case "1.3", "1.4", "1.5", "1.6", "1.61"
                n = col.Count / 4
                For i = 1 To col.Count / 4
                    objPass = New clsPass
                    objPass.SetValores(col.Item(i), col.Item(i + n), col.Item(i + n * 2), col.Item(i + n * 3))
                    AgregaPassword(objPass)
                Next

            Case "1.70"
                ' For 1.70, any error while building entries, such as an index outside the
                ' collection, is treated the same as a wrong password.
                Try
                    n = col.Count / 4
                    For i = 1 To col.Count / 4

                        objPass = New clsPass
                        objPass.SetValores(col.Item(i), col.Item(i + n), col.Item(i + n * 2), col.Item(i + n * 3))
                        AgregaPassword(objPass)

                    Next
                Catch ex As Exception
                    SaveLogAttempt(GetRealAppPass)
                    MessageBox.Show(clsLanguage.GetValue("WrongPasswordMessage", "Wrong password"))
                    End
                End Try
            ' An unknown version string ends the application through the wrong-password path, so
            ' each new version written by SavePasswords needs a case here.
            Case Else
                SaveLogAttempt(GetRealAppPass)
                MessageBox.Show(clsLanguage.GetValue("WrongPasswordMessage", "Wrong password"))
                End
        End Select


        archivo.Close()
    End Sub

    ''' <summary>
    ''' The fixed separator placed between fields in the "U" layout. SavePasswords writes it and
    ''' LinesToCol splits on it, so both must keep the same value.
    ''' </summary>
    Private Shared Function LineBreak() As String
        Return "z轉注2gm"
    End Function
    ''' <summary>
    ''' Scans the text for the separator by comparing a separator-length slice at each position i.
    ''' On a match, the text before it becomes an item, the text is cut after the separator, and i
    ''' is reset to 0 so the next step starts at position 1. For example, "a|b|" with "|" gives "a",
    ''' then "b", then stops on the empty text. An empty input returns an empty collection.
    ''' </summary>
    Private Shared Function LinesToCol(ByVal text As String, ByVal separator As String) As Collection
        Dim col As New Collection
        Dim i As Integer
        Dim test As String
        i = 1
        test = ""
        While (Len(text) > 0)
            test = Mid(text, i, Len(separator))
            If test = separator Or i = Len(text) Then
                col.Add(Left(text, i - 1))
                text = Mid(text, i + Len(separator))
                i = 0
            End If
            i += 1
        End While
        Return col
    End Function
    ''' <summary>
    ''' Returns the decrypted to-do text, or "" when the file is missing. In the "U" layout, the
    ''' second line must decrypt to the app password. In the older layout, the first line is checked
    ''' instead, and no line is read at step 2. All remaining lines are decrypted and concatenated
    ''' without separators. Unlike LoadPasswords, a wrong password here is not logged.
    ''' </summary>
    Public Shared Function LoadToDo() As String
        Dim fileKryptic As Kryptic.Kryptic
        Dim archivo As StreamReader
        Dim linea As String
        Dim contador As Integer
        Dim textread As String
        Dim first_line As String
        Dim cifrado_utf8 As Boolean

        If Not File.Exists(NombreArchivoToDo) Then
            Return ""
        End If

        fileKryptic = New Kryptic.Kryptic
        archivo = New StreamReader(NombreArchivoToDo)
        linea = ""
        contador = 1
        first_line = ""
        cifrado_utf8 = False
        textread = ""
        While Not (archivo.EndOfStream)
            If contador = 1 Then
                first_line = archivo.ReadLine
                If first_line = "U" Then
                    cifrado_utf8 = True
                Else
                    cifrado_utf8 = False
                End If
            ElseIf contador = 2 Then
                If cifrado_utf8 Then
                    linea = fileKryptic.DecryptUTF8(archivo.ReadLine, GetAppPass(cifrado_utf8))
                    If linea <> GetAppPass(cifrado_utf8) Then
                        MessageBox.Show(clsLanguage.GetValue("WrongPasswordMessage", "Wrong password"))
                        End
                    End If
                Else
                    linea = fileKryptic.Decrypt(first_line, GetAppPass(cifrado_utf8))
                    If linea <> GetAppPass(cifrado_utf8) Then
                        MessageBox.Show(clsLanguage.GetValue("WrongPasswordMessage", "Wrong password"))
                        End
                    End If
                End If
            Else
                If cifrado_utf8 Then
                    textread += fileKryptic.DecryptUTF8(archivo.ReadLine, GetAppPass(cifrado_utf8))
                Else
                    textread += fileKryptic.Decrypt(archivo.ReadLine, GetAppPass(cifrado_utf8))
                End If
            End If
            contador += 1
        End While

        archivo.Close()
        Return textread
    End Function

    ''' <summary>
    ''' Always writes the "U" layout that LoadToDo expects: the marker, the app password encrypted
    ''' with itself, then the whole to-do text encrypted as one line. Any existing file is deleted
    ''' first.
    ''' </summary>
    Public Shared Sub SaveToDo(ByVal todo As String)
        Dim fileKryptic As Kryptic.Kryptic
        Dim archivo As StreamWriter
        If File.Exists(NombreArchivoToDo) Then
            My.Computer.FileSystem.DeleteFile(NombreArchivoToDo)
        End If
        fileKryptic = New Kryptic.Kryptic
        archivo = New StreamWriter(NombreArchivoToDo)
        archivo.WriteLine("U")
        archivo.WriteLine(fileKryptic.EncryptUTF8(GetAppPass(True), GetAppPass(True)))
        archivo.WriteLine(fileKryptic.EncryptUTF8(todo, GetAppPass(True)))
        archivo.Close()
    End Sub
    ''' <summary>
    ''' Copies the current file to the backup, replacing any older backup, and deletes the original.
    ''' It then writes "U" and one line holding the entire encrypted block that LoadPasswords reads
    ''' in its "U" branch.
    ''' </summary>
    Public Shared Sub SavePasswords()

        Dim fileKryptic As Kryptic.Kryptic
        Dim archivo As StreamWriter
        Dim texto As String
        Dim objPass As clsPass
        If File.Exists(NombreArchivo) Then
            If File.Exists(NombreArchivoBackup) Then
                My.Computer.FileSystem.DeleteFile(NombreArchivoBackup)
            End If
            File.Copy(NombreArchivo, NombreArchivoBackup)
            My.Computer.FileSystem.DeleteFile(NombreArchivo)
        End If

        archivo = New StreamWriter(NombreArchivo)
        texto = ""
        Try
            fileKryptic = New Kryptic.Kryptic

            'algo de cifrado via fileKryptic, que no me hace falta nada mas que lo de siempre, PERO unicode.
            archivo.WriteLine("U")

            ' The first field is the app password, which LoadPasswords checks as item 1 after
            ' decryption.
            texto = GetAppPass(True) & LineBreak()

            ' "1.70" must match a case in LoadPasswords. The four column loops below must stay in
            ' the order name, password, detail, user, because that is the order the 1.70 loader
            ' indexes.
            texto = texto & "1.70" & LineBreak()
            For Each objPass In colPasswords
                texto = texto & objPass.Nombre & LineBreak()
            Next
            For Each objPass In colPasswords
                texto = texto & objPass.Pass & LineBreak()
            Next
            For Each objPass In colPasswords
                texto = texto & objPass.Detail & LineBreak()
            Next
            For Each objPass In colPasswords
                texto = texto & objPass.User & LineBreak()
            Next
            archivo.WriteLine(fileKryptic.EncryptUTF8(texto, GetAppPass(True)))

            archivo.Close()
        Catch ex As Exception
            ' En caso de error al guardar, la idea es recuperar el backup.
            Try
                archivo.Close()
            Catch ex2 As Exception
            End Try
            If File.Exists(NombreArchivo) Then
                My.Computer.FileSystem.DeleteFile(NombreArchivo)
            End If
            If File.Exists(NombreArchivoBackup) Then
                File.Copy(NombreArchivoBackup, NombreArchivo)
            End If

            MessageBox.Show(clsLanguage.GetValue("ErrorSavingDataMessage", "An error ocurred while saving data") & ": " & ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the seven settings one per line in UTF-8. LoadConfig reads them back by position
    ''' only, so the order here must match its cases.
    ''' </summary>
    Public Shared Sub SaveConfig()
        Dim archivo As StreamWriter

        If File.Exists(NombreArchivoConfig) Then
            My.Computer.FileSystem.DeleteFile(NombreArchivoConfig)
        End If

        archivo = New StreamWriter(NombreArchivoConfig, False, Encoding.UTF8)
        archivo.WriteLine(ConfigCloseAfterGrabbingPassword)
        archivo.WriteLine(ConfigCleanClipboardAfterGrabbingPassword)
        archivo.WriteLine(ConfigAlwaysOnTop)
        archivo.WriteLine(ConfigFirstTimeDoubleClick)
        archivo.WriteLine(ConfigFirstTimeToDo)
        archivo.WriteLine(ConfigDoubleClickBehavior)
        archivo.WriteLine(language)
        archivo.Close()

    End Sub


    ''' <summary>
    ''' Assigns each line to a setting by its line number. A missing file leaves every setting
    ''' unchanged, a shorter file leaves the later settings unchanged, and lines after the seventh
    ''' are read but ignored.
    ''' </summary>
    Public Shared Sub LoadConfig()
        Dim archivo As StreamReader
        Dim contador As Integer

        If Not File.Exists(NombreArchivoConfig) Then
            Exit Sub
        End If

        archivo = New StreamReader(NombreArchivoConfig)
        contador = 1
        While Not (archivo.EndOfStream)
            Select Case contador
                Case 1
                    ConfigCloseAfterGrabbingPassword = archivo.ReadLine
                Case 2
                    ConfigCleanClipboardAfterGrabbingPassword = archivo.ReadLine
                Case 3
                    ConfigAlwaysOnTop = archivo.ReadLine
                Case 4
                    ConfigFirstTimeDoubleClick = archivo.ReadLine
                Case 5
                    ConfigFirstTimeToDo = archivo.ReadLine
                Case 6
                    ConfigDoubleClickBehavior = archivo.ReadLine
                Case 7
                    language = archivo.ReadLine
            End Select

            contador += 1
        End While


        archivo.Close()
    End Sub

End Class
