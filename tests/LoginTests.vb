Imports System.IO

''' <summary>First run, log in, and the failed attempts shown at the next good login.</summary>
Public Class LoginTests

    <Fact>
    Public Sub FirstRunChoosesLanguageAndSetsPassword()
        ' After the language is chosen, three passwords are tried: a mismatched pair, an empty
        ' pair, then a matching pair. Each try is followed by a message. The data file exists only
        ' after the third try, as the list False, False, True shows. The chosen language is stored
        ' as the seventh config line.
        EnUi(Sub()
                 NuevaCarpeta()
                 Dim guardado As New List(Of Boolean)
                 Dim clave = Function(nueva As String, repetida As String) New Action(Of Form)(
                     Sub(f)
                         Dim s As frmSetPass = f
                         s.txtNew1.Text = nueva
                         s.txtNew2.Text = repetida
                         s.cmdAceptar.PerformClick()
                     End Sub)
                 Dim mensaje As Action(Of Form) = Sub(f)
                                                      guardado.Add(File.Exists(NombreArchivo))
                                                      f.DialogResult = DialogResult.OK
                                                  End Sub
                 Dim listo = Responder(Sub(f)
                                           Dim l As frmLanguage = f
                                           l.cmbLanguage.SelectedItem = "Spanish"
                                           l.cmdAceptar.PerformClick()
                                       End Sub,
                                       clave("uno", "dos"), mensaje, clave("", ""), mensaje, clave("secreta", "secreta"), mensaje)
                 My.Forms.frmWelcome.Show()
                 Assert.Equal(7, listo())
                 Assert.Equal({False, False, True}, guardado)
                 Assert.Equal("Spanish", File.ReadAllLines(NombreArchivoConfig)(6))

                 ' The login prompt is shown next, and the new password opens the main window.
                 Assert.True(My.Forms.frmWelcome.Visible)
                 ' The new password opens the main window and hides the login form.
                 My.Forms.frmWelcome.txtPass.Text = "secreta"
                 My.Forms.frmWelcome.cmdAceptar.PerformClick()
                 Assert.True(My.Forms.frmMain.Visible)
                 Assert.False(My.Forms.frmWelcome.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub GoodLoginShowsTheFailedAttemptsAndOkDeletesThem()
        ' At a good login, the log form shows the recorded failed attempt. Pressing OK deletes the
        ' log file, and the main list then holds the one saved entry.
        EnUi(Sub()
                 NuevaCarpeta()
                 Guardar("clave", {"Banco", "pb", "bank.com", "ana"})
                 SaveLogAttempt("intruso")
                 Dim log As String = ""
                 Dim listo = Responder(Sub(f)
                                           Dim l As frmLog = f
                                           log = l.txtLog.Text
                                           l.cmdAceptar.PerformClick()
                                       End Sub)
                 My.Forms.frmWelcome.Show()
                 My.Forms.frmWelcome.txtPass.Text = "clave"
                 My.Forms.frmWelcome.cmdAceptar.PerformClick()
                 Assert.Equal(1, listo())
                 Assert.Contains("Used password: intruso", log)
                 Assert.False(File.Exists(logFile))
                 Assert.Equal(1, My.Forms.frmMain.lstPasswords.Items.Count)
             End Sub)
    End Sub

    ''' <summary>
    ''' Run as the user runs it, since each ends the program: a wrong password is logged and ends it
    ''' after its message, an empty one ends it at once, and so does a double-click that copies a
    ''' password when so configured.
    ''' </summary>
    <Fact>
    Public Sub WrongOrEmptyPasswordEndsTheProgram()
        ' The program is copied into the new data folder, since it writes its data files beside itself.
        Dim dir As String = NuevaCarpeta()
        Directory.CreateDirectory(Path.Combine(dir, "lang"))
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        ' The program and its libraries are copied, leaving out the test runner's own xunit and
        ' Microsoft.* assemblies.
        For Each f As String In Directory.GetFiles(bin, "Passwords.exe*").Concat(Directory.GetFiles(bin, "*.dll").Where(Function(x) Not Path.GetFileName(x).StartsWith("xunit") AndAlso Not Path.GetFileName(x).StartsWith("Microsoft.")))
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        For Each f As String In Directory.GetFiles(Path.Combine(bin, "lang"))
            File.Copy(f, Path.Combine(dir, "lang", Path.GetFileName(f)))
        Next
        Guardar("clave", {"Banco", "pb", "bank.com", "ana"})

        Dim programa As Process = Iniciar(dir)
        Teclas("type --delay 50 equivocada", "key Return")
        ' This waits up to about 20 seconds. Each second without an exit sends another Return, so
        ' a message box that is still open cannot stall the test.
        For i As Integer = 1 To 20
            If programa.WaitForExit(1000) Then Exit For
            ' Closes the message "Wrong password".
            Teclas("key Return")
        Next
        Assert.True(programa.HasExited)
        Assert.Contains("Used password: equivocada", ReadLogAttempt())

        ' With the log deleted first, an empty password must end the program without creating a
        ' new log.
        File.Delete(logFile)
        programa = Iniciar(dir)
        Teclas("key Return")
        Assert.True(programa.WaitForExit(10000))
        Assert.False(File.Exists(logFile))

        ' Double-click is set to copy and then close, and the config is saved before the start,
        ' because the new process reads it from the data folder.
        ConfigDoubleClickBehavior = 0
        ConfigCloseAfterGrabbingPassword = 1
        clsPass.SaveConfig()
        programa = Iniciar(dir)
        ' This waits until the main window, whose title includes the version, is visible. It then
        ' double-clicks at 40,72 inside it, and the process must end within ten seconds.
        Teclas("type --delay 50 clave", "key Return", "search --sync --onlyvisible --pid " & programa.Id & " --name ""^Password.NET 1.70$"" sleep 1 mousemove --window %1 40 72 click --repeat 2 --delay 100 1")
        Assert.True(programa.WaitForExit(10000))
    End Sub

    ''' <summary>
    ''' Mono runs the copied program inside the data folder. The xdotool search waits for a visible
    ''' window of that process titled exactly "Password.NET" and focuses it, so the keys sent next
    ''' reach the login prompt.
    ''' </summary>
    Private Function Iniciar(ByVal dir As String) As Process
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", "Passwords.exe") With {.WorkingDirectory = dir, .UseShellExecute = False})
        Teclas("search --sync --onlyvisible --pid " & p.Id & " --name ^Password.NET$ windowfocus sleep 1")
        Return p
    End Function

    ''' <summary>
    ''' Each command runs under timeout with a 30-second limit and is awaited before the next one,
    ''' so the keys arrive in order and a stuck search cannot hang the test.
    ''' </summary>
    Private Sub Teclas(ByVal ParamArray ordenes As String())
        For Each orden As String In ordenes
            Dim x As Process = Process.Start(New ProcessStartInfo("timeout", "30 xdotool " & orden) With {.UseShellExecute = False})
            x.WaitForExit()
        Next
    End Sub
End Class
