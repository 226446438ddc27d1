' Acts as the login form: loading it reads the configuration and language, then checks whether the
' file named by NombreArchivo exists. When it is missing, the form hides and runs language
' selection and first-time password setup; otherwise it shows the password box. Confirming the
' password stores it, loads the passwords, shows any logged attempt and opens the main window.
Option Explicit On

Imports System.IO

Public Class frmWelcome

    Private Sub SetLanguage()
        If Not clsLanguage.IsLoaded() Then Return
        Me.lblPass.Text = clsLanguage.GetValue("WelcomePasswordLabel", Me.lblPass.Text)
        Me.cmdAceptar.Text = clsLanguage.GetValue("OKButton", Me.cmdAceptar.Text)
    End Sub

    Private Sub frmWelcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call clsPass.LoadConfig()
        Dim cLang As clsLanguage = clsLanguage.GetInstance(language)
        Call SetLanguage()

        Dim Primera As Boolean = True

        If File.Exists(NombreArchivo) Then Primera = False

        If Primera Then
            Me.Hide()
            Call frmLanguage.Ini()
            Call frmSetPass.IniFirstTime()
        Else
            Me.Show()
            Me.txtPass.Focus()
        End If
    End Sub

    Private Sub Aceptar()
        Dim logAttempt As String

        ' An empty password ends the whole application at once instead of returning to the prompt.
        If Len(Me.txtPass.Text) = 0 Then End

        Call SetAppPass(Me.txtPass.Text)

        Me.Hide()

        Call clsPass.LoadPasswords()

        ' A non-empty result from ReadLogAttempt is shown in frmLog before the main window opens.
        logAttempt = ReadLogAttempt()
        If Len(logAttempt) > 0 Then
            Call frmLog.Ini(logAttempt)
        End If

        Call frmMain.Ini()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Call Aceptar()
    End Sub

    Private Sub txtPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPass.KeyPress
        ' Pressing Enter in the password box does the same as clicking OK.
        If e.KeyChar() = ControlChars.Cr Then
            Call Aceptar()
        End If
    End Sub
End Class
