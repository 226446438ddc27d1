Imports System.IO

''' <summary>The main window and the dialogs it opens, driven through its menu and list.</summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Each fixture holds the name, password, detail and user. "foro" is lowercase and has no
    ''' detail, so its row reads just "foro" and sorts after "Correo".
    ''' </summary>
    Private Shared ReadOnly Banco As String() = {"Banco", "pb", "bank.com", "ana"}
    Private Shared ReadOnly Correo As String() = {"Correo", "pc", "mail.example.com", "luis"}
    Private Shared ReadOnly Foro As String() = {"foro", "pf", "", ""}

    ''' <summary>Saves the entries under "clave" and opens the main window on them, as the login does.</summary>
    Private Shared Function Principal(ByVal ParamArray entradas As String()()) As frmMain
        ' This follows the order the login uses: save under "clave", load the collection, then
        ' Ini, which fills the list from that collection.
        NuevaCarpeta()
        Guardar("clave", entradas)
        clsPass.LoadPasswords()
        My.Forms.frmMain.Ini()
        Return My.Forms.frmMain
    End Function

    Private Shared Sub Elegir(ByVal m As frmMain, ByVal texto As String)
        ' Selection uses the exact row text, for example "Banco - bank.com". A text that is not
        ' present makes FindStringExact return -1, which leaves no row selected.
        m.lstPasswords.SelectedIndex = m.lstPasswords.FindStringExact(texto)
    End Sub

    Private Shared Function Guardadas() As Collection
        ' The entries are reloaded from the file, so the asserts check what was saved and not what
        ' the open form still holds in memory.
        clsPass.LoadPasswords()
        Return clsPass.colPasswords
    End Function

    <Fact>
    Public Sub ListShowsTheEntriesSortedAndFilteredByText()
        EnUi(Sub()
                 Dim m As frmMain = Principal(Foro, Correo, Banco)
                 Assert.Equal({"Banco - bank.com", "Correo - mail.example.com", "foro"}, m.lstPasswords.Items.Cast(Of Object).Select(Function(x) x.ToString))
                 m.txtFilter.Text = "MAIL"
                 Assert.Equal({"Correo - mail.example.com"}, m.lstPasswords.Items.Cast(Of Object).Select(Function(x) x.ToString))
                 m.txtFilter.Text = "Or"
                 Assert.Equal(2, m.lstPasswords.Items.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewEntryWithRandomPasswordIsSaved()
        EnUi(Sub()
                 Dim m As frmMain = Principal(Banco)
                 Dim clave As String = ""
                 Dim listo = Responder(Sub(f)
                                           Dim e As frmEdit = f
                                           e.txtNombre.Text = "Nuevo"
                                           e.txtDetail.Text = "www.nuevo.org"
                                           e.cmdRandom.PerformClick()
                                       End Sub, Aceptar,
                                       Sub(f)
                                           Dim e As frmEdit = f
                                           clave = e.txtPassword.Text
                                           e.cmdAceptar.PerformClick()
                                       End Sub)
                 m.mnuNew.PerformClick()
                 Assert.Equal(3, listo())
                 Assert.Equal(8, clave.Length)
                 Assert.Equal(clave, Clipboard.GetText)
                 Assert.Equal(clave, Guardadas()("Nuevo-www.nuevo.org").GetPassword)
                 Assert.Equal(2, m.lstPasswords.Items.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewEntryRefusesMismatchEmptyNameAndDuplicate()
        ' Three tries are each answered by a message that is accepted: mismatched passwords, an
        ' empty name, and a name and detail that repeat "Banco-bank.com". The form is then
        ' cancelled. The file still holds only Banco, with its original password "pb".
        EnUi(Sub()
                 Dim m As frmMain = Principal(Banco)
                 Dim datos = Function(nombre As String, detalle As String, clave As String, repetida As String) New Action(Of Form)(
                     Sub(f)
                         Dim e As frmEdit = f
                         e.txtNombre.Text = nombre
                         e.txtDetail.Text = detalle
                         e.txtPassword.Text = clave
                         e.txtPassword2.Text = repetida
                         e.cmdAceptar.PerformClick()
                     End Sub)
                 Dim listo = Responder(datos("Otro", "", "a", "b"), Aceptar, datos("", "", "a", "a"), Aceptar,
                                       datos("Banco", "bank.com", "a", "a"), Aceptar, Sub(f) CType(f, frmEdit).cmdCancelar.PerformClick())
                 m.mnuNew.PerformClick()
                 Assert.Equal(7, listo())
                 Assert.Equal(1, Guardadas.Count)
                 Assert.Equal("pb", clsPass.colPasswords("Banco-bank.com").GetPassword)
             End Sub)
    End Sub

    <Fact>
    Public Sub EditSavesAndCancelPutsTheOriginalBack()
        ' Pressing OK saves the changed user. After Cancel, both the in-memory entry and the file
        ' still show "eva", and no entry is added or lost.
        EnUi(Sub()
                 Dim m As frmMain = Principal(Banco, Correo)
                 Dim cambiar = Function(usuario As String, boton As Func(Of frmEdit, Button)) New Action(Of Form)(
                     Sub(f)
                         Dim e As frmEdit = f
                         e.txtUser.Text = usuario
                         boton(e).PerformClick()
                     End Sub)
                 Dim listo = Responder(cambiar("eva", Function(e) e.cmdAceptar))
                 Elegir(m, "Banco - bank.com")
                 m.mnuEdit.PerformClick()
                 Assert.Equal(1, listo())
                 Assert.Equal("eva", Guardadas()("Banco-bank.com").GetUser)

                 listo = Responder(cambiar("otra", Function(e) e.cmdCancelar))
                 Elegir(m, "Banco - bank.com")
                 m.mnuEdit.PerformClick()
                 Assert.Equal(1, listo())
                 Assert.Equal("eva", clsPass.colPasswords("Banco-bank.com").GetUser)
                 Assert.Equal("eva", Guardadas()("Banco-bank.com").GetUser)
                 Assert.Equal(2, clsPass.colPasswords.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesTheEntryFromTheFile()
        ' Answering No leaves both entries in the file. Yes removes Banco from the file and from
        ' the list.
        EnUi(Sub()
                 Dim m As frmMain = Principal(Banco, Correo)
                 Dim listo = Responder(Sub(f) f.DialogResult = DialogResult.No)
                 Elegir(m, "Banco - bank.com")
                 m.mnuDelete.PerformClick()
                 Assert.Equal(1, listo())
                 Assert.Equal(2, Guardadas.Count)

                 listo = Responder(Sub(f) f.DialogResult = DialogResult.Yes)
                 Elegir(m, "Banco - bank.com")
                 m.mnuDelete.PerformClick()
                 Assert.Equal(1, listo())
                 Assert.False(Guardadas.Contains("Banco-bank.com"))
                 Assert.Equal({"Correo - mail.example.com"}, m.lstPasswords.Items.Cast(Of Object).Select(Function(x) x.ToString))
             End Sub)
    End Sub

    ''' <summary>Double-click with the default behaviour opens the entry; each Copy button copies its field.</summary>
    <Fact>
    Public Sub DoubleClickViewsTheEntryAndItsFieldsAreCopied()
        ' The three Copy buttons put the name, the user and the password on the clipboard. The
        ' password box masks with character 42 ("*") while Hide is checked and with 0 once it is
        ' cleared. The integers are stored as strings in the list.
        EnUi(Sub()
                 Dim m As frmMain = Principal(Correo)
                 Dim vistos As New List(Of String)
                 Dim listo = Responder(Sub(f)
                                           Dim v As frmView = f
                                           For Each b As Button In {v.cmdCopyName, v.cmdCopyUser, v.cmdCopyPass}
                                               b.PerformClick()
                                               vistos.Add(Clipboard.GetText)
                                           Next
                                           vistos.Add(AscW(v.txtPassword.PasswordChar))
                                           v.chkHide.Checked = False
                                           vistos.Add(AscW(v.txtPassword.PasswordChar))
                                           v.cmdAceptar.PerformClick()
                                       End Sub)
                 Elegir(m, "Correo - mail.example.com")
                 ' Raises the list's double-click event directly instead of clicking with the
                 ' mouse.
                 Lanzar(m.lstPasswords, "OnDoubleClick", EventArgs.Empty)
                 Assert.Equal(1, listo())
                 Assert.Equal({"Correo", "luis", "pc", "42", "0"}, vistos)
             End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickCopiesThePasswordAndEmptiesTheClipboardLater()
        ' With copy-and-clean set, the first-time message is accepted and "pb" lands on the
        ' clipboard. The first-time flag is saved as "0" on the fourth config line. After waiting
        ' past the 5 seconds, the clipboard is empty.
        EnUi(Sub()
                 Dim m As frmMain = Principal(Banco)
                 ConfigDoubleClickBehavior = 0
                 ConfigCleanClipboardAfterGrabbingPassword = 1
                 ConfigFirstTimeDoubleClick = 1
                 Dim listo = Responder(Aceptar)
                 Elegir(m, "Banco - bank.com")
                 Lanzar(m.lstPasswords, "OnDoubleClick", EventArgs.Empty)
                 Assert.Equal(1, listo())
                 Assert.Equal("pb", Clipboard.GetText)
                 Assert.Equal("0", File.ReadAllLines(NombreArchivoConfig)(3))
                 Esperar(5500)
                 Assert.Equal("", Clipboard.GetText)
             End Sub)
    End Sub

    <Fact>
    Public Sub ToDoNoteIsKeptEncrypted()
        ' The first-time notice is accepted before the note opens. A note with a bare line feed is
        ' saved encrypted and read back unchanged, and the notice flag is stored as "0" on the
        ' fifth config line.
        EnUi(Sub()
                 Dim m As frmMain = Principal(Banco)
                 ConfigFirstTimeToDo = 1
                 Dim listo = Responder(Aceptar, Sub(f)
                                                    Dim t As frmToDo = f
                                                    t.txt.Text = "comprar pan" & vbLf & "www.example.org"
                                                    t.cmdAceptar.PerformClick()
                                                End Sub)
                 m.mnuToDo.PerformClick()
                 Assert.Equal(2, listo())
                 Assert.DoesNotContain("pan", File.ReadAllText(NombreArchivoToDo))
                 Assert.Equal("comprar pan" & vbLf & "www.example.org", clsPass.LoadToDo())
                 Assert.Equal("0", File.ReadAllLines(NombreArchivoConfig)(4))
             End Sub)
    End Sub

    <Fact>
    Public Sub ConfigurationSavesTheDoubleClickBehaviourAndItsOptions()
        ' Choosing copy with clean and without close stores 0, 1 and 0. Choosing view details then
        ' stores behaviour 1 and clears the clean option.
        EnUi(Sub()
                 Dim m As frmMain = Principal(Banco)
                 Dim listo = Responder(Sub(f)
                                           Dim c As frmConfig = f
                                           c.radPass.Checked = True
                                           c.chkClean.Checked = True
                                           c.chkClose.Checked = False
                                           c.cmdAceptar.PerformClick()
                                       End Sub)
                 m.mnuConfig.PerformClick()
                 Assert.Equal(1, listo())
                 clsPass.LoadConfig()
                 Assert.Equal({0, 1, 0}, {ConfigDoubleClickBehavior, ConfigCleanClipboardAfterGrabbingPassword, ConfigCloseAfterGrabbingPassword})

                 ' Viewing the details clears both options.
                 listo = Responder(Sub(f)
                                       Dim c As frmConfig = f
                                       c.radViewDetails.Checked = True
                                       c.cmdAceptar.PerformClick()
                                   End Sub)
                 m.mnuConfig.PerformClick()
                 Assert.Equal(1, listo())
                 clsPass.LoadConfig()
                 Assert.Equal({1, 0}, {ConfigDoubleClickBehavior, ConfigCleanClipboardAfterGrabbingPassword})
             End Sub)
    End Sub

    <Fact>
    Public Sub ChangedLanguageIsAppliedAtOnceAndSaved()
        ' The config form opens the language form, then appears again. By then its own button and
        ' the main menu already show Spanish captions, and the language is saved as the seventh
        ' config line.
        EnUi(Sub()
                 Dim m As frmMain = Principal(Banco)
                 Dim textos As New List(Of String)
                 Dim listo = Responder(Sub(f) CType(f, frmConfig).cmdChangeLanguage.PerformClick(),
                                       Sub(f)
                                           Dim l As frmLanguage = f
                                           l.cmbLanguage.SelectedItem = "Spanish"
                                           l.cmdAceptar.PerformClick()
                                       End Sub,
                                       Sub(f)
                                           Dim c As frmConfig = f
                                           textos.AddRange({c.cmdChgPass.Text, m.mnuNew.Text})
                                           c.cmdCancelar.PerformClick()
                                       End Sub)
                 m.mnuConfig.PerformClick()
                 Assert.Equal(3, listo())
                 Assert.Equal({"Cambiar contraseña", "Nuevo"}, textos)
                 Assert.Equal("Spanish", File.ReadAllLines(NombreArchivoConfig)(6))
             End Sub)
    End Sub

    <Fact>
    Public Sub ChangingTheMasterPasswordReencryptsEntriesAndNote()
        ' The wrong old password "mala" is refused with a message, and the form is shown again.
        ' The right one is accepted. Afterwards the stored password is "nueva", and an entry and
        ' the note both still read back correctly.
        EnUi(Sub()
                 Dim m As frmMain = Principal(Banco, Correo)
                 clsPass.SaveToDo("nota")
                 Dim cambio = Function(vieja As String) New Action(Of Form)(
                     Sub(f)
                         Dim s As frmSetPass = f
                         s.txtOld.Text = vieja
                         s.txtNew1.Text = "nueva"
                         s.txtNew2.Text = "nueva"
                         s.cmdAceptar.PerformClick()
                     End Sub)
                 Dim listo = Responder(Sub(f) CType(f, frmConfig).cmdChgPass.PerformClick(), cambio("mala"), Aceptar, cambio("clave"), Aceptar,
                                       Sub(f) CType(f, frmConfig).cmdCancelar.PerformClick())
                 m.mnuConfig.PerformClick()
                 Assert.Equal(6, listo())
                 Assert.Equal("nueva", GetRealAppPass)
                 Assert.Equal("pc", Guardadas()("Correo-mail.example.com").GetPassword)
                 Assert.Equal("nota", clsPass.LoadToDo())
             End Sub)
    End Sub

    <Fact>
    Public Sub AlwaysOnTopIsStored()
        ' A fresh data folder starts with always-on-top on. One click turns it off, and a reload
        ' of the config finds 0.
        EnUi(Sub()
                 Dim m As frmMain = Principal(Banco)
                 Assert.True(m.IsTopMost)
                 m.mnuAlwaysOnTop.PerformClick()
                 Assert.False(m.IsTopMost)
                 clsPass.LoadConfig()
                 Assert.Equal(0, ConfigAlwaysOnTop)
             End Sub)
    End Sub
End Class
