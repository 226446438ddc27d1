Imports System.IO

''' <summary>The data files: entries, note and log, kept encrypted, and the files of older versions.</summary>
Public Class DataTests

    ''' <summary>
    ''' The arrays passed to Guardar hold, in order, the name, password, detail and user of each
    ''' entry. The saved file starts with the line "U", and the detail never appears in clear text.
    ''' After reloading, each entry is found under its name, "-" and its detail. An entry with an
    ''' empty detail therefore gets the key "漢字のメモ-", and its CJK name and password come back
    ''' intact.
    ''' </summary>
    <Fact>
    Public Sub EntriesAreSavedEncryptedAndLoadedBack()
        NuevaCarpeta()
        Guardar("clave", {"Correo", "pw1", "mail.example.com", "ana"}, {"漢字のメモ", "密码", "", ""})
        Assert.Equal("U", File.ReadAllLines(NombreArchivo)(0))
        Assert.DoesNotContain("mail.example.com", File.ReadAllText(NombreArchivo))

        clsPass.LoadPasswords()

        Assert.Equal(2, clsPass.colPasswords.Count)
        Dim correo As clsPass = clsPass.colPasswords("Correo-mail.example.com")
        Assert.Equal({"pw1", "mail.example.com", "ana"}, {correo.GetPassword, correo.GetDetail, correo.GetUser})
        Dim memo As clsPass = clsPass.colPasswords("漢字のメモ-")
        Assert.Equal({"密码", "", ""}, {memo.GetPassword, memo.GetDetail, memo.GetUser})
    End Sub

    <Fact>
    Public Sub ToDoNoteOfSeveralLinesComesBack()
        ' A note with a line break is written encrypted and comes back with the break in place.
        NuevaCarpeta()
        SetAppPass("clave")
        clsPass.SaveToDo("comprar pan" & vbNewLine & "llamar a Ana")
        Assert.DoesNotContain("pan", File.ReadAllText(NombreArchivoToDo))
        Assert.Equal("comprar pan" & vbNewLine & "llamar a Ana", clsPass.LoadToDo())
    End Sub

    <Fact>
    Public Sub FailedLoginIsLoggedAndReadBack()
        ' The failed attempt is stored encrypted. When read back, it carries the prefix "Used
        ' password: ".
        NuevaCarpeta()
        Guardar("clave", {"a", "b", "c", "d"})
        SaveLogAttempt("intruso")
        Assert.DoesNotContain("intruso", File.ReadAllText(logFile))
        Assert.Contains("Used password: intruso", ReadLogAttempt())
    End Sub

    ''' <summary>Before 1.70 each line was encrypted alone: the header, then (from 1.3) the version, then the columns.</summary>
    <Fact>
    Public Sub OlderFormatsAreRead()
        ' Every line is encrypted on its own with the 8-bit pair, and the first line is the key
        ' itself. With two entries, the columns come field by field: both names, both passwords,
        ' both details, then both users. So "Foro" takes the second value of each group: "pf", ""
        ' and "luis".
        NuevaCarpeta()
        SetAppPass("clave")
        Dim k As New Kryptic.Kryptic
        Dim lineas = Function(t As String()) t.Select(Function(x) k.Encrypt(x, GetAppPass(False))).ToArray
        File.WriteAllLines(NombreArchivo, lineas({GetAppPass(False), "PasswordNetVersionNumber:1.61", "Banco", "Foro", "pb", "pf", "bank.com", "", "ana", "luis"}))
        clsPass.LoadPasswords()
        Dim foro As clsPass = clsPass.colPasswords("Foro-")
        Assert.Equal({"pf", "", "luis"}, {foro.GetPassword, foro.GetDetail, foro.GetUser})
        Assert.Equal("ana", clsPass.colPasswords("Banco-bank.com").GetUser)

        ' 1.2 had no version line and no user column.
        File.WriteAllLines(NombreArchivo, lineas({GetAppPass(False), "Banco", "pb", "bank.com"}))
        clsPass.LoadPasswords()
        Dim banco As clsPass = clsPass.colPasswords("Banco-bank.com")
        Assert.Equal({"pb", ""}, {banco.GetPassword, banco.GetUser})

        File.WriteAllLines(NombreArchivoToDo, lineas({GetAppPass(False), "nota vieja"}))
        Assert.Equal("nota vieja", clsPass.LoadToDo())
    End Sub

    <Fact>
    Public Sub WrongKeyDecryptsToOtherTextWithoutException()
        ' A wrong key yields some other text rather than an exception. Input that is not Base64
        ' yields "".
        Dim k As New Kryptic.Kryptic
        Assert.NotEqual("cabecera", k.DecryptUTF8(k.EncryptUTF8("cabecera", "buena"), "mala"))
        Assert.NotEqual("cabecera", k.Decrypt(k.Encrypt("cabecera", "buena"), "mala"))
        Assert.Equal("", k.DecryptUTF8("not base64 at all", "buena"))
    End Sub

    <Fact>
    Public Sub LanguageFileRules()
        ' These lines are skipped: the "#" line, a line without brackets and the empty "[C]:", so
        ' C falls back to the default. The first "[A]" wins over the duplicate. For B, the spaces
        ' after "]:" are dropped, but the rest, including a later "]: " and the trailing space, is
        ' kept verbatim.
        NuevaCarpeta()
        languageFolder = Path.GetDirectoryName(NombreArchivo)
        File.WriteAllLines(Path.Combine(languageFolder, "Prueba.txt"), {"# [A]: comment", "[A]: uno", "[A]: dos", "[B]:   x]: y ", "C: no bracket", "[C]:"}, Text.Encoding.UTF8)
        Dim idioma As clsLanguage = clsLanguage.GetInstance("Prueba")
        Assert.True(clsLanguage.IsLoaded)
        Assert.Equal("uno", clsLanguage.GetValue("A", "?"))
        Assert.Equal("x]: y ", clsLanguage.GetValue("B", "?"))
        Assert.Equal("?", clsLanguage.GetValue("C", "?"))
    End Sub

    <Fact>
    Public Sub MissingLanguageFileKeepsTheDesignerTexts()
        ' The language folder does not exist, so IsLoaded stays false. The set-password form then
        ' shows its designer texts, and setting a password on first run creates the data file.
        EnUi(Sub()
                 NuevaCarpeta()
                 languageFolder = Path.Combine(Path.GetDirectoryName(NombreArchivo), "lang")
                 Dim textos As New List(Of String)
                 Dim listo = Responder(Aceptar, Sub(f)
                                                    Dim s As frmSetPass = f
                                                    textos.AddRange({s.Text, s.lblOld.Text})
                                                    s.txtNew1.Text = "x"
                                                    s.txtNew2.Text = "x"
                                                    s.cmdAceptar.PerformClick()
                                                End Sub, Aceptar)
                 Dim idioma As clsLanguage = clsLanguage.GetInstance("Spanish")
                 Assert.False(clsLanguage.IsLoaded)
                 My.Forms.frmSetPass.IniFirstTime()
                 listo()
                 Assert.Equal({"Set password", "Please set a password"}, textos)
                 Assert.True(File.Exists(NombreArchivo))
             End Sub)
    End Sub
End Class
