Imports System.IO
Imports System.Reflection
Imports System.Threading

' The tests share the program's settings and data file names, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: a fresh folder for the data files, a UI thread of its own for each test, and an
''' answerer that acts, in order, on each modal window (dialog or message box) that the code opens.
''' </summary>
Friend Module Ui

    ''' <summary>Points every data file at a new empty folder and puts the settings back to their defaults.</summary>
    Friend Function NuevaCarpeta() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "pwtest-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        NombreArchivo = Path.Combine(dir, "pass.dat")
        NombreArchivoBackup = Path.Combine(dir, "pass.bak")
        NombreArchivoToDo = Path.Combine(dir, "todo.dat")
        NombreArchivoConfig = Path.Combine(dir, "config.dat")
        logFile = Path.Combine(dir, "log.dat")
        languageFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "lang")
        ConfigCloseAfterGrabbingPassword = 0
        ConfigCleanClipboardAfterGrabbingPassword = 0
        ConfigAlwaysOnTop = 1
        ConfigFirstTimeDoubleClick = 0
        ConfigFirstTimeToDo = 0
        ConfigDoubleClickBehavior = 1
        language = "English"
        clsPass.colPasswords = New Collection
        SetAppPass(Nothing)
        Dim idioma As clsLanguage = clsLanguage.GetInstance(language)
        Return dir
    End Function

    ''' <summary>Saves the entries, each given as name, password, detail, user, under the master password.</summary>
    Friend Sub Guardar(ByVal clave As String, ByVal ParamArray entradas As String()())
        SetAppPass(clave)
        clsPass.colPasswords = New Collection
        For Each e As String() In entradas
            Dim p As New clsPass
            p.SetValores(e(0), e(1), e(2), e(3))
            AgregaPassword(p)
        Next
        clsPass.SavePasswords()
    End Sub

    ''' <summary>Runs the body on a new STA thread, so that each test gets its own default forms.</summary>
    Friend Sub EnUi(ByVal body As Action)
        Dim fallo As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    body()
                                Catch ex As Exception
                                    fallo = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(30000) Then Throw New TimeoutException("UI thread did not finish")
        If fallo IsNot Nothing Then Throw New Exception(fallo.Message, fallo)
    End Sub

    ''' <summary>
    ''' Each step gets the next modal window that comes on top (dialog or message box, the same
    ''' dialog again after a message over it). Returns a function that stops and counts the steps.
    ''' </summary>
    Friend Function Responder(ByVal ParamArray pasos As Action(Of Form)()) As Func(Of Integer)
        Dim hechos As Integer = 0
        Dim ultima As Form = Nothing
        Dim tmr As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim arriba As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                 If arriba Is Nothing OrElse arriba Is ultima OrElse hechos = pasos.Length Then Exit Sub
                                 ultima = arriba
                                 hechos += 1
                                 ' Run outside the tick, so that the timer goes on inside the modal loops that the step opens.
                                 Dim paso As Action(Of Form) = pasos(hechos - 1)
                                 arriba.BeginInvoke(Sub() paso(arriba))
                             End Sub
        tmr.Start()
        Return Function()
                   tmr.Stop()
                   Return hechos
               End Function
    End Function

    Friend ReadOnly Aceptar As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.OK

    ''' <summary>Raises a protected event method of a control, as a user's double-click or link click does.</summary>
    Friend Sub Lanzar(ByVal control As Control, ByVal metodo As String, ByVal e As EventArgs)
        control.GetType.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(control, {e})
    End Sub

    ''' <summary>Lets the forms' timers run for the given time.</summary>
    Friend Sub Esperar(ByVal ms As Integer)
        Dim fin As Date = Now.AddMilliseconds(ms)
        While Now < fin
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub
End Module
